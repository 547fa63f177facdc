' Stand-in for the chart control's printing manager (System.Windows.Forms.DataVisualization.Charting):
' page setup, print preview and printing of the chart drawn by Chart, through a PrintDocument.
Imports System.Drawing.Printing

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class PrintingManager

        Private ReadOnly moChart As Chart
        Private moDocument As PrintDocument

        Friend Sub New(ByVal Owner As Chart)
            moChart = Owner
        End Sub

        Private ReadOnly Property Document As PrintDocument
            Get
                If moDocument Is Nothing Then
                    moDocument = New PrintDocument()
                    AddHandler moDocument.PrintPage, AddressOf Document_PrintPage
                End If
                Return moDocument
            End Get
        End Property

        Public Sub PageSetup()
            Using loDialog As New PageSetupDialog()
                loDialog.Document = Document
                loDialog.ShowDialog()
            End Using
        End Sub

        Public Sub PrintPreview()
            Using loDialog As New PrintPreviewDialog()
                loDialog.Document = Document
                loDialog.ShowDialog()
            End Using
        End Sub

        ''' <summary>
        ''' Prints the chart; with ShowPrintDialog the user picks the printer first and may cancel.
        ''' </summary>
        Public Sub Print(ByVal ShowPrintDialog As Boolean)
            If ShowPrintDialog Then
                Using loDialog As New PrintDialog()
                    loDialog.UseEXDialog = True
                    loDialog.Document = Document
                    Dim leResult As DialogResult = loDialog.ShowDialog()
                    If leResult = DialogResult.OK OrElse leResult = DialogResult.Yes Then Document.Print()
                End Using
            Else
                Document.Print()
            End If
        End Sub

        ''' <summary>
        ''' Draws the chart as it looks on screen, scaled into Position.
        ''' </summary>
        Public Sub PrintPaint(ByVal Graphics As Graphics, ByVal Position As Rectangle)
            Dim loState As Drawing2D.GraphicsState = Graphics.Save()
            Graphics.TranslateTransform(Position.X, Position.Y)
            Graphics.ScaleTransform(CSng(Position.Width / moChart.Width), CSng(Position.Height / moChart.Height))
            moChart.Draw(Graphics, New Rectangle(0, 0, moChart.Width, moChart.Height))
            Graphics.Restore(loState)
        End Sub

        ' The chart keeps its proportions, as large as fits inside the page margins.
        Private Sub Document_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            Dim lnScale As Double = Math.Min(e.MarginBounds.Width / moChart.Width, e.MarginBounds.Height / moChart.Height)
            PrintPaint(e.Graphics, New Rectangle(e.MarginBounds.X, e.MarginBounds.Y, CInt(moChart.Width * lnScale), CInt(moChart.Height * lnScale)))
        End Sub

    End Class

End Namespace
