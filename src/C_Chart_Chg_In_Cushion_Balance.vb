''' <summary>
''' Builds a chart form for one projection row, using the main window's projection dates, and sets
''' its three-line title from the current data set name, a fixed caption and the column date range
''' text. It then shows the form modally over the main window, with a C_GreyOutForm made just before
''' and a C_ClearForm just after, and disposes it.
''' </summary>
Public Class C_Chart_Chg_In_Cushion_Balance
    Public Sub New(ByVal ProjectionRow As ListViewItem)
        MyBase.New()
        Dim frmF As New F_Chart_Chg_In_Cushion_Balance
        With frmF
            .SetSubtotals(ProjectionRow, F_MDIMain.moProjectionDates)
            Dim loC As New C_ProjectionColumnsDateRange
            Dim soSB As New C_StringBuilder
            With soSB
                .AppendString(M_Members.gtCurrentDataSetName)
                .AppendString(vbNewLine)
                .AppendString("Change In Unallocated Balance")
                .AppendString(vbNewLine)
                .AppendString(loC.DateRangeText)
            End With
            .Title = soSB.FullText
            soSB = Nothing
            Dim loG As New C_GreyOutForm(F_MDIMain)
            .ShowDialog(F_MDIMain)
            Dim loCF As New C_ClearForm(F_MDIMain)
            .Dispose()
        End With
    End Sub
End Class
