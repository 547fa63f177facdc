' Wraps the income's unpredictable entries that fall between the projection's income start and end
' dates; the constructor fetches them once and ProjectionIncomes returns that same collection.
#Region " U S I N G "

Option Explicit On
Option Strict On

#End Region


Public Class C_Project_Income_Unpredictable

#Region " P R I V A T E   V A R S "

	Private moProjectionIncomes As New C_Projection_Incomes

#End Region

#Region " C O N S T R U C T O R S "

	Public Sub New(ByVal Income As C_Income, ByVal ProjectionDates As C_Projection_Dates)

		moProjectionIncomes = Income.UnpredictableIncomesInDateRange(ProjectionDates.IncomeStartDate, ProjectionDates.IncomeEndDate)

	End Sub


#End Region

#Region " P U B L I C   M E T H O D S "

	Public ReadOnly Property ProjectionIncomes() As C_Projection_Incomes
		Get
			Return moProjectionIncomes
		End Get
	End Property

#End Region

End Class
