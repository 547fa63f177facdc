''' <summary>
''' Holds one row of the pay-bills history: the parent payment's key and name, its outgo category
''' and that category's list order, the projection group, and one Decimal amount per column. The
''' constructor creates the columns filled with zeros. The Amount setter accumulates rather than
''' replaces, so repeated payments for the same column add up.
''' </summary>
Public Class C_Pay_Bills_History_Row
#Region "Private Declarations"
  Private miOutgoCategoryListOrder As Integer
  Private moColAmounts As New List(Of Decimal)
  Private moProjGroup As M_Enums.ProjectionGroup = M_Enums.ProjectionGroup.BillPayments
  Private mtParentKey As String = String.Empty
  Private mtParentName As String = String.Empty
  Private mtParentOutgoCategory As String = String.Empty
#End Region
#Region "Constructors"
  Public Sub New(NumberColumns As Integer)
    ' A row built with NumberColumns of 0 or less has no columns, and any Amount access on it then
    ' throws.
    For i As Integer = 0 To NumberColumns - 1
      moColAmounts.Add(0)
    Next
  End Sub
#End Region
#Region "Public Properties"
  Public Property Amount(Column As Integer) As Decimal
    Get
      Return moColAmounts(Column)
    End Get
    Set(Value As Decimal)
      ' Assignment adds to the column: setting Amount(1) to 40 and then to 25 leaves 65 in column
      ' 1.
      moColAmounts(Column) += Value
    End Set
  End Property
  Public ReadOnly Property ColAmounts As List(Of Decimal)
    Get
      Return moColAmounts
    End Get
  End Property
  Public Property OutgoCategoryListOrder As Integer
    Get
      Return miOutgoCategoryListOrder
    End Get
    Set(value As Integer)
      miOutgoCategoryListOrder = value
    End Set
  End Property
  Public Property ParentKey As String
    Get
      Return mtParentKey
    End Get
    Set(Value As String)
      mtParentKey = Value
    End Set
  End Property
  Public Property ParentName As String
    Get
      Return mtParentName
    End Get
    Set(value As String)
      mtParentName = value
    End Set
  End Property
  Public Property ParentOutgoCategory As String
    Get
      Return mtParentOutgoCategory
    End Get
    Set(value As String)
      mtParentOutgoCategory = value
    End Set
  End Property
  Public Property ProjGroup As M_Enums.ProjectionGroup
    Get
      Return moProjGroup
    End Get
    Set(value As M_Enums.ProjectionGroup)
      moProjGroup = value
    End Set
  End Property
#End Region
End Class
