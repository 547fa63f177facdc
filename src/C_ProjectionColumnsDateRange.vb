''' <summary>
''' Builds a date-range label once, at construction, from the projection list view's column headers:
''' the text of column 1, a dash, then the text of the last date column. It is exposed read-only and
''' is not refreshed if the columns change later.
''' </summary>
Public Class C_ProjectionColumnsDateRange
    Private mtDateRangeText As String

    Public Sub New()

        ' One trailing column always follows the dates, and two more when row totals are shown;
        ' with 10 columns and totals on, the end date comes from column 10 - 3 = 7.
        Dim fixedColumns As Integer = 1
        If M_Members.LocalINIValues.ShowRowTotals Then
            fixedColumns += 2
        End If
        Dim txt As New C_StringBuilder
        With txt
            .AppendString(F_MDIMain.lvwProjection_Projection.Columns(1).Text)
            .AppendString(" - ")
            .AppendString(F_MDIMain.lvwProjection_Projection.Columns(F_MDIMain.lvwProjection_Projection.Columns.Count - fixedColumns).Text)
            mtDateRangeText = .FullText
        End With

    End Sub

    Public ReadOnly Property DateRangeText() As String
        Get
            Return mtDateRangeText
        End Get
    End Property


End Class
