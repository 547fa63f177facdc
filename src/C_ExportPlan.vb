Option Strict On
Option Explicit On
Option Infer Off
Public Class C_ExportPlan

#Region "Constructors"
    ''' <summary>
    ''' Does all the work in the constructor: asks for an output file, writes the ListView's column
    ''' headers, then one line per item, and saves the chosen path for next time; cancelling the
    ''' file prompt exits without writing.
    ''' </summary>
    Public Sub New(ByVal sType As M_Enums.SpreadsheetType, ByRef SkedLView As ListView, Optional ByVal SkipColOne As Boolean = False)
        Dim iStartCol, iEndCol As Integer
        Dim oMainLVItem As ListViewItem
        Dim tItmValue As String = String.Empty
        Dim oStrBuilder As C_StringBuilder
        Dim oSW As System.IO.StreamWriter = Nothing

        Try

            Dim oDisk As New C_Folders_And_Files
            Dim tStartFolder As String = ""
            Dim tSeparator As String = String.Empty
            Select Case sType
                Case M_Enums.SpreadsheetType.CommaDelimited
                    ' The INI value seeds the file prompt and tStartFolder is then used as the
                    ' full output path.
                    If oDisk.GetNewFile(LocalINIValues.PlanExportCSVPath, "Spreadsheet (*.csv)|*.csv", "Export Comma Delimited File", tStartFolder) = False Then Exit Sub
                    tSeparator = ","
                Case M_Enums.SpreadsheetType.TabDelimited
                    If oDisk.GetNewFile(LocalINIValues.PlanExportTSVPath, "Spreadsheet (*.tsv)|*.tsv", "Export Tab Delimited File", tStartFolder) = False Then Exit Sub
                    tSeparator = ControlChars.Tab
            End Select
            oDisk = Nothing

            oStrBuilder = New C_StringBuilder
            ' A file that cannot be created is reported to the user and the export stops; no INI
            ' value is written.
            Try
                oSW = System.IO.File.CreateText(tStartFolder)
            Catch ex As Exception
                With oStrBuilder
                    .Clear()
                    .AppendString("Unable to open output file ")
                    .AppendString(tStartFolder)
                    .AppendString(ControlChars.NewLine)
                    .AppendString(ControlChars.NewLine)
                    .AppendString("Error: ")
                    .AppendString(ex.Message)
                    Dim ods As New C_DisplayError(.FullText)
                End With
                Exit Sub
            End Try

            iStartCol = 0
            ' SkipColOne drops column 0 from both the header and every row.
            If SkipColOne Then iStartCol = 1
            iEndCol = SkedLView.Columns.Count - 1


            With oStrBuilder
                .Clear()

                For loopc As Integer = iStartCol To iEndCol
                    .AppendString(QuoteField(SkedLView.Columns(loopc).Text, tSeparator))
                    If loopc < iEndCol Then .AppendString(tSeparator)
                Next
                oSW.WriteLine(.FullText)
            End With

            For Each oMainLVItem In SkedLView.Items

                tItmValue = String.Empty
                With oStrBuilder
                    .Clear()
                    For loop2 As Integer = iStartCol To iEndCol
                        ' Each item needs a subitem for every exported column, since columns and
                        ' subitems are read by the same index.
                        tItmValue = oMainLVItem.SubItems(loop2).Text

                        ' The first exported column is written as is; later numeric columns lose
                        ' the group separator, so 1,234 is written as 1234 when gtGroupSeparator
                        ' is a comma, before quoting.
                        If loop2 <= iStartCol Then .AppendString(QuoteField(tItmValue, tSeparator)) Else If IsNumeric(tItmValue) = True Then .AppendString(QuoteField(tItmValue.Replace(gtGroupSeparator, ""), tSeparator)) Else .AppendString(QuoteField(tItmValue, tSeparator))

                        If loop2 < iEndCol Then .AppendString(tSeparator)
                    Next
                    oSW.WriteLine(.FullText)
                End With

            Next
            ' The path is saved only after every row is written, under the key that matches the
            ' separator.
            With LocalINIValues
                Select Case tSeparator
                    Case ","
                        .PlanExportCSVPath = tStartFolder
                    Case ControlChars.Tab
                        .PlanExportTSVPath = tStartFolder
                End Select
                .WriteINI()
            End With

            oSW.Close()
            oSW.Dispose()
        Finally
            ' If writing throws, the writer is still disposed here and the exception carries on to
            ' the caller, as there is no Catch.
            If oSW IsNot Nothing Then oSW.Dispose()
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Applies CSV quoting only: a comma-separated value containing a comma, quote, CR or LF is
    ''' wrapped in quotes with inner quotes doubled, so a"b,c becomes "a""b,c"; tab-separated values
    ''' are never changed.
    ''' </summary>
    Private Shared Function QuoteField(ByVal tValue As String, ByVal tSeparator As String) As String
        If tSeparator = "," AndAlso tValue.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
            Return """" & tValue.Replace("""", """""") & """"
        End If
        Return tValue
    End Function

End Class
