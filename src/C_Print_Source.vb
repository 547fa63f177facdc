''' <summary>
''' The lines of a list box or text box to print, with a header on top of every page and a footer
''' (FooterText and "Page n of m") at the bottom. Paginate lays the lines out in pages for one
''' page area; DrawPage draws one of those pages. Sizes are in hundredths of an inch, the unit of a
''' printer page's MarginBounds, and are measured on a 100 dpi bitmap so the layout does not depend
''' on the device.
''' </summary>
Public Class C_Print_Source

    Private moLines As New List(Of String)
    Private moFont As Font
    Private mtHeaderText As String = String.Empty
    Private mbCenterHeaderText As Boolean = False
    Private mtFooterText As String = String.Empty
    Private moPages As New List(Of String())
    Private moFormat As New StringFormat(StringFormat.GenericTypographic)
    Private moMeasureImage As New Bitmap(1, 1)
    Private moMeasure As Graphics

    ''' <summary>
    ''' One printed line per item, in the list box's font (the listview conversions set a
    ''' fixed-width font so the columns stay aligned).
    ''' </summary>
    Public Sub New(ByVal Source As ListBox)
        For Each oItem As Object In Source.Items
            moLines.Add(Source.GetItemText(oItem))
        Next
        moFont = Source.Font
        SetMeasure()
    End Sub

    ''' <summary>
    ''' One printed line per text line, in the text box's font at the print font size.
    ''' </summary>
    Public Sub New(ByVal Source As TextBox)
        moLines.AddRange(Source.Lines)
        If LocalINIValues.PrintFontSize > 0 Then
            moFont = New Font(Source.Font.FontFamily, LocalINIValues.PrintFontSize)
        Else
            moFont = Source.Font
        End If
        SetMeasure()
    End Sub

    Private Sub SetMeasure()
        moMeasureImage.SetResolution(100, 100)
        moMeasure = Graphics.FromImage(moMeasureImage)
    End Sub

    Public Property HeaderText() As String
        Get
            Return mtHeaderText
        End Get
        Set(ByVal value As String)
            mtHeaderText = value
        End Set
    End Property

    Public Property CenterHeaderText() As Boolean
        Get
            Return mbCenterHeaderText
        End Get
        Set(ByVal value As Boolean)
            mbCenterHeaderText = value
        End Set
    End Property

    Public Property FooterText() As String
        Get
            Return mtFooterText
        End Get
        Set(ByVal value As String)
            mtFooterText = value
        End Set
    End Property

    ''' <summary>
    ''' The header split at its line breaks; none when the header is empty.
    ''' </summary>
    Public ReadOnly Property HeaderLines() As String()
        Get
            If mtHeaderText.Length <= 0 Then Return New String() {}
            Return mtHeaderText.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(CChar(vbLf))
        End Get
    End Property

    ''' <summary>
    ''' Pages laid out by the last Paginate.
    ''' </summary>
    Public ReadOnly Property PageCount() As Integer
        Get
            Return moPages.Count
        End Get
    End Property

    ''' <summary>
    ''' The body lines of page PageNumber (1 to PageCount), without header and footer.
    ''' </summary>
    Public ReadOnly Property PageLines(ByVal PageNumber As Integer) As String()
        Get
            Return moPages(PageNumber - 1)
        End Get
    End Property

    ''' <summary>
    ''' The right-hand side of the footer, e.g. "Page 2 of 5".
    ''' </summary>
    Public ReadOnly Property PageNumberText(ByVal PageNumber As Integer) As String
        Get
            Return "Page " & PageNumber.ToString & " of " & moPages.Count.ToString
        End Get
    End Property

    ''' <summary>
    ''' Lays the lines out in pages for the area Bounds (the page's margin bounds, in hundredths of
    ''' an inch). Lines wider than the area are wrapped. Every page keeps room for the header, a
    ''' blank line, the body, a blank line and the footer line. An empty source still gives one
    ''' page. Returns the number of pages.
    ''' </summary>
    Public Function Paginate(ByVal Bounds As RectangleF) As Integer
        Dim sLineHeight As Single = moFont.GetHeight(100)
        Dim sBodyHeight As Single = Bounds.Height - HeaderHeight() - (2 * sLineHeight)
        Dim iLinesPerPage As Integer = Math.Max(1, CInt(Math.Floor(sBodyHeight / sLineHeight)))
        Dim oPage As New List(Of String)

        moPages.Clear()
        For Each tLine As String In moLines
            For Each tPiece As String In WrapLine(tLine, Bounds.Width)
                If oPage.Count >= iLinesPerPage Then
                    moPages.Add(oPage.ToArray)
                    oPage.Clear()
                End If
                oPage.Add(tPiece)
            Next
        Next
        If oPage.Count > 0 OrElse moPages.Count = 0 Then moPages.Add(oPage.ToArray)

        Return moPages.Count
    End Function

    ''' <summary>
    ''' Draws page PageNumber of the last Paginate into Bounds of g, whose units must be hundredths
    ''' of an inch (a printer page's are): the header (bold, centered when
    ''' CenterHeaderText), the body lines, and at the bottom FooterText on the left and the page
    ''' number on the right.
    ''' </summary>
    Public Sub DrawPage(ByVal g As Graphics, ByVal Bounds As RectangleF, ByVal PageNumber As Integer)
        Dim sLineHeight As Single = moFont.GetHeight(100)
        Dim sY As Single = Bounds.Top
        Dim sX As Single

        Using oHeaderFont As New Font(moFont, FontStyle.Bold)
            For Each tLine As String In HeaderLines
                sX = Bounds.Left
                If mbCenterHeaderText Then
                    sX += (Bounds.Width - TextWidth(tLine, oHeaderFont)) / 2
                End If
                g.DrawString(tLine, oHeaderFont, Brushes.Black, sX, sY, moFormat)
                sY += oHeaderFont.GetHeight(100)
            Next
        End Using
        If HeaderLines.Length > 0 Then sY += sLineHeight

        For Each tLine As String In PageLines(PageNumber)
            g.DrawString(tLine, moFont, Brushes.Black, Bounds.Left, sY, moFormat)
            sY += sLineHeight
        Next

        sY = Bounds.Bottom - sLineHeight
        g.DrawString(mtFooterText, moFont, Brushes.Black, Bounds.Left, sY, moFormat)
        Dim tPage As String = PageNumberText(PageNumber)
        g.DrawString(tPage, moFont, Brushes.Black, Bounds.Right - TextWidth(tPage, moFont), sY, moFormat)
    End Sub

    ''' <summary>
    ''' The header lines plus the blank line under them; 0 without a header.
    ''' </summary>
    Private Function HeaderHeight() As Single
        Dim iLines As Integer = HeaderLines.Length
        If iLines = 0 Then Return 0
        Using oHeaderFont As New Font(moFont, FontStyle.Bold)
            Return (iLines * oHeaderFont.GetHeight(100)) + moFont.GetHeight(100)
        End Using
    End Function

    Private Function TextWidth(ByVal Text As String, ByVal TheFont As Font) As Single
        Return moMeasure.MeasureString(Text, TheFont, PointF.Empty, moFormat).Width
    End Function

    ''' <summary>
    ''' Splits a line into pieces no wider than Width, breaking after the last space that fits
    ''' where there is one, else at the last character that fits.
    ''' </summary>
    Private Function WrapLine(ByVal Line As String, ByVal Width As Single) As List(Of String)
        Dim oPieces As New List(Of String)
        Dim tRest As String = Line

        Do While tRest.Length > 1 AndAlso TextWidth(tRest, moFont) > Width
            ' Longest start of tRest that fits, at least one character.
            Dim iLow As Integer = 1
            Dim iHigh As Integer = tRest.Length - 1
            Do While iLow < iHigh
                Dim iMid As Integer = (iLow + iHigh + 1) \ 2
                If TextWidth(tRest.Substring(0, iMid), moFont) <= Width Then
                    iLow = iMid
                Else
                    iHigh = iMid - 1
                End If
            Loop
            Dim iBreak As Integer = tRest.LastIndexOf(" "c, iLow)
            If iBreak > 0 AndAlso tRest.Substring(0, iBreak).Trim.Length > 0 Then iLow = iBreak
            oPieces.Add(tRest.Substring(0, iLow).TrimEnd)
            tRest = tRest.Substring(iLow).TrimStart
        Loop
        If tRest.Length > 0 OrElse oPieces.Count = 0 Then oPieces.Add(tRest)

        Return oPieces
    End Function

End Class
