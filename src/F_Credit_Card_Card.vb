''' <summary>
''' Dialog for entering or editing a credit card's account number, security code, name on card,
''' member-since value and expiration month and year. Before showing it, the caller sets Mode and
''' Expires, and Load uses them to prefix the title and to build and preselect the month and year
''' combos. Every input's change event raises one shared flag. Unless OK was clicked, FormClosing
''' uses that flag to ask what to do with changed data. OK insists on a non-blank account number
''' before returning DialogResult.OK.
''' </summary>
Public Class F_Credit_Card_Card

#Region "Global declarations"
    Private mbChangesMade As Boolean = False ' Flags whether the user changes any information in the event 
    ''' <summary>
    ''' Set only by btnOK after validation passes, so FormClosing can skip the unsaved-data prompt.
    ''' </summary>
    Private mbOKClicked As Boolean = False

    Private meMode As EventMode = EventMode.NewEvent ' The mode in which the form was opened (edit, new, etc.)
    Private miExpiresMonth As Int32 = 1         ' Expiration month. Comes from form that called this one
    Private miExpiresYear As Int32 = 0          ' Expiration year. Comes from form that called this one
    Private miSelIndex As Int32 = 0

    Private moNT As New C_NumericTextbox
#End Region

    Private Sub F_Credit_Card_Card_FormClosing(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.FormClosingEventArgs) _
    Handles Me.FormClosing

        ' Escape and the window's close box also come through here, since neither sets
        ' mbOKClicked.
        If Not mbOKClicked Then

            Dim oFM As New C_FormMethods ' Check for the OK button to have been hit to exit. Otherwise ask what to do with changed data

            Select Case oFM.KeepChangedData(Me, mbChangesMade, "")

                Case M_Enums.YesNCancel.Yes
                    ' Yes lets the close go ahead and reports OK to the caller, as if OK had been
                    ' clicked.
                    Me.DialogResult = DialogResult.OK

                Case M_Enums.YesNCancel.No

                ' Cancel keeps the form open and puts focus back on the account number.
                Case M_Enums.YesNCancel.Cancel
                    txtAccountNumber.Focus()
                    e.Cancel = True

            End Select

        End If

    End Sub


    Private Sub F_Credit_Card_Card_KeyDown(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.Control = True Then ' CTRL + ?, what is pressed? Use a SELECT to allow for future CTRL+ combinations
            Select Case e.KeyCode
                Case Keys.V
                    ' Pasting is blocked only in txtMemberSince, so text cannot enter it without
                    ' passing the per-keystroke check in txtMemberSince_KeyDown.
                    If Me.ActiveControl.Name = "txtMemberSince" Then
                        e.SuppressKeyPress = True
                        Exit Select
                    End If

            End Select

        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()

            End Select

        End If

    End Sub

    Private Sub F_Credit_Card_Card_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load

        Select Case meMode
            Case EventMode.NewEvent
                Me.Text = "New " & Me.Text
            Case EventMode.EditEvent
                Me.Text = "Edit " & Me.Text
        End Select

        ' With base year B, the year list runs from B-5 to B+15, and B is preselected when no year
        ' was supplied.
        Dim iStartYear As Int32 = goCurrentDate.BaseDate.Year - 5
        Dim iFinishYear As Int32 = iStartYear + 20
        Dim sExpiresYear As String = iStartYear.ToString
        Dim i As Int32

        If chkNoExpirationDate.Checked Then
            sExpiresYear = (iStartYear + 5).ToString
        ElseIf miExpiresYear > 0 Then
            sExpiresYear = miExpiresYear.ToString
            ' An older stored year moves the start of the list back so it can be shown. The finish
            ' stays at B+15.
            If miExpiresYear < iStartYear Then
                iStartYear = miExpiresYear
            End If
        Else
            sExpiresYear = (iStartYear + 5).ToString
        End If

        cmbExpiresMonth.Items.Clear() ' Populate the two combos
        For i = 1 To 12
            cmbExpiresMonth.Items.Add(i.ToString)
        Next

        cmbExpiresYear.Items.Clear()
        For i = iStartYear To iFinishYear
            cmbExpiresYear.Items.Add(i.ToString)
        Next

        ' Month 1 maps to index 0. The default month of 1 therefore selects January.
        cmbExpiresMonth.SelectedIndex = miExpiresMonth - 1 ' Select the correct month and year for editing
        ' Each index is selected in turn until its text matches. If nothing matches, the last year
        ' stays selected.
        For i = 0 To cmbExpiresYear.Items.Count - 1
            cmbExpiresYear.SelectedIndex = i
            If cmbExpiresYear.Text = sExpiresYear Then
                Exit For
            End If
        Next

        ' Filling and selecting the combos, and Expires ticking the checkbox, all fire
        ' InfoChanged, so the flag is cleared here to count only user edits.
        mbChangesMade = False

        txtAccountNumber.Focus()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnOK.Click

        If txtAccountNumber.Text.Trim.Length <= 0 Then
            ' Creating the error object reports the problem. Exiting here leaves the form open.
            Dim oError As New C_DisplayError("An Account Number is required", "Error", False)
            txtAccountNumber.Focus()
            Exit Sub
        End If

        ' Set before Close so FormClosing sees it and does not prompt.
        mbOKClicked = True
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub InfoChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) _
    Handles txtAccountNumber.TextChanged, _
            txtSecurityCode.TextChanged, _
            cmbExpiresMonth.SelectedIndexChanged, _
            cmbExpiresYear.SelectedIndexChanged, _
            txtNameOnCard.TextChanged, _
            txtMemberSince.TextChanged, _
            chkNoExpirationDate.CheckedChanged

        mbChangesMade = True
    End Sub

    Private Sub TextboxGotFocus(ByVal sender As Object, _
    ByVal e As System.EventArgs) _
    Handles txtAccountNumber.GotFocus, _
            txtSecurityCode.GotFocus, _
            txtNameOnCard.GotFocus, _
            txtMemberSince.GotFocus

        ' Selecting all on entry lets typing replace the whole field.
        DirectCast(sender, TextBox).SelectAll()

    End Sub

    Private Sub txtMemberSince_KeyDown(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMemberSince.KeyDown

        ' Keystrokes are filtered by the shared C_NumericTextbox instance, and any key it rejects
        ' is handled through e.
        moNT.ValidateKeystroke(txtMemberSince, e, False, True)

    End Sub

    Public WriteOnly Property Expires() As String
        Set(ByVal Value As String)

            ' Expects "month/year". For example, "7/2025" gives month 7 and year 2025. Any value
            ' without a slash ticks no-expiration. The property must be set before Load, which
            ' reads these fields.
            If Value.Contains("/") Then
                Dim asTemp() As String = Split(Value, "/")
                miExpiresMonth = Convert.ToInt32(asTemp(0))
                miExpiresYear = Convert.ToInt32(asTemp(1))
            Else
                chkNoExpirationDate.Checked = True
            End If

        End Set
    End Property

    Public WriteOnly Property Mode() As EventMode
        Set(ByVal Value As EventMode)
            ' Must be set before Load, which reads meMode to prefix the title with New or Edit.
            meMode = Value
        End Set
    End Property

End Class
