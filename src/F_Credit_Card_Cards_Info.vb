' Shows the individual cards stored under one credit card record and lets the user copy the
' selected card's number, code or name to the clipboard. The caller must set CreditCardKey before
' the form loads. Load places the window from saved INI values, then calls PopulateCards, which
' looks up the record by that key and decrypts each card into the list view. Closing the form
' saves its position back to the INI file, and the KeyDown handler closes the form on Escape.
Imports System.Windows.Forms

Public Class F_Credit_Card_Cards_Info
    Private Enum ItemToCopy
        Number
        Code
        Name
    End Enum

    ''' <summary>
    ''' Lookup key for the record whose cards are listed. It stays empty until CreditCardKey is set.
    ''' </summary>
    Private mtCreditCardKey As String = String.Empty

    Private Sub F_Credit_Card_Cards_Info_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        With LocalINIValues
            .CCCrdInfTop = Me.Top
            .CCCrdInfLeft = Me.Left
            .WriteINI()
        End With
    End Sub

    Private Sub F_Credit_Card_Cards_Info_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            Me.Close()
        End If
    End Sub

    Private Sub F_Credit_Card_Cards_Info_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With LocalINIValues
            ' A saved position of -1,-1 means none was stored. The next test also centers the
            ' window for any other negative value, so top -5 with left 100 is centered too.
            If .CCCrdInfTop = -1 AndAlso .CCCrdInfLeft = -1 Then
                Me.CenterToScreen()
            ElseIf .CCCrdInfTop < 0 OrElse .CCCrdInfLeft < 0 Then
                Me.CenterToScreen()
            Else
                Me.Top = .CCCrdInfTop
                Me.Left = .CCCrdInfLeft
            End If
        End With

        PopulateCards()
    End Sub

    Private Sub btnNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNumber.Click
        DoCopy(ItemToCopy.Number)
    End Sub

    Private Sub btnCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCode.Click
        DoCopy(ItemToCopy.Code)
    End Sub

    Private Sub btnName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnName.Click
        DoCopy(ItemToCopy.Name)
    End Sub
    ''' <summary>
    ''' The copy buttons are enabled only while a row is selected, because DoCopy reads the first
    ''' selected row.
    ''' </summary>
    Private Sub lvwCards_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwCards.SelectedIndexChanged
        If lvwCards.SelectedItems.Count > 0 Then
            btnNumber.Enabled = True
            btnCode.Enabled = True
            btnName.Enabled = True
        Else
            btnNumber.Enabled = False
            btnCode.Enabled = False
            btnName.Enabled = False
        End If
    End Sub

    Public WriteOnly Property CreditCardKey() As String
        Set(ByVal value As String)
            mtCreditCardKey = value
        End Set
    End Property

    ''' <summary>
    ''' Columns are 0 number, 1 code, 2 expiry, 3 name and 4 member since, so Name copies column 3.
    ''' Focus goes back to the list even when nothing was copied.
    ''' </summary>
    Private Sub DoCopy(ByVal CopyWhat As ItemToCopy)
        If lvwCards.SelectedItems.Count > 0 Then
            Dim tcStringMethods As New C_StringMethods
            Dim lvi As ListViewItem = lvwCards.SelectedItems(0)

            Select Case CopyWhat
                Case ItemToCopy.Number
                    tcStringMethods.CopyToClipboard(lvi.SubItems(0).Text, "")
                Case ItemToCopy.Code
                    tcStringMethods.CopyToClipboard(lvi.SubItems(1).Text, "")
                Case ItemToCopy.Name
                    tcStringMethods.CopyToClipboard(lvi.SubItems(3).Text, "")
            End Select
        End If
        lvwCards.Focus()
    End Sub

    Private Sub PopulateCards()
        ' This flag is always True, so the Select Case below tests whether HasExpirationDate is
        ' True.
        Dim tbNewExpiryDate As Boolean = True
        Dim toCreditCards As C_Credit_Cards = New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim toCard As C_Credit_Card = toCreditCards.ItemByKey(mtCreditCardKey)

        lblCardName.Text = toCard.CardName
        lvwCards.Items.Clear()
        lvwCards.BeginUpdate()

        Dim tcEncrypt As New C_Encrypt

        For Each card As C_Credit_Cards_Card In toCard.CardItems
            Dim newLvi As New ListViewItem
            With newLvi
                ' A new ListViewItem already has one subitem, its text, so index 0 can be set
                ' directly before Add.
                .SubItems(0).Text = tcEncrypt.GetPlainText(card.AccountNumber)
                .SubItems.Add(tcEncrypt.GetPlainText(card.SecurityCode))

                Select Case card.HasExpirationDate
                    Case tbNewExpiryDate
                        .SubItems.Add(card.Expires)
                    Case Else
                        ' A blank placeholder keeps the later columns at their fixed indexes, so
                        ' the name stays at 3.
                        .SubItems.Add(" ")
                End Select

                .SubItems.Add(card.NameOnCard)
                .SubItems.Add(card.MemberSince)
            End With

            lvwCards.Items.Add(newLvi)
        Next

        'Select in the first of the items
        If lvwCards.Items.Count > 0 Then
            ' Selecting the first row raises SelectedIndexChanged, which enables the copy buttons.
            lvwCards.Items(0).Selected = True
        End If

        lvwCards.EndUpdate()
    End Sub
End Class
