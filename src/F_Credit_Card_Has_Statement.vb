Public Class F_Credit_Card_Has_Statement
#Region "Class variables and objects"
    Private mbHasStatement As Boolean       'Indicates if the user supplied statement information
    Private mbUserCancelled As Boolean      'Indicates if the user pressed escape or clicked the 
    '   close window icon to exit this form.
    Private mtCreditCardKey As String       'Key of the credit card
#End Region
#Region "Constructor"
    Public Sub New()
        'Initialize class variables
        mbHasStatement = False
        ' Starts as True so closing by Escape or the close icon reports a cancel. Only a
        ' successful OK clears it.
        mbUserCancelled = True
        mtCreditCardKey = String.Empty

        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Private Sub F_Credit_Card_Has_Statement_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        ' KeyPreview in the designer lets Escape reach the form even when a control has focus.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
#End Region
#Region "Event handlers"
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' On False the form stays open so the user can correct the dates.
        If SavedOK() = True Then
            mbUserCancelled = False
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Only this option enables the statement fields. Choosing another option unchecks it and
    ''' disables them again.
    ''' </summary>
    Private Sub rdoHaveStatement_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoHaveStatement.CheckedChanged
        Select Case rdoHaveStatement.Checked
            Case True
                lblDateStatementClosed.Enabled = True
                lblPaymentDueDate.Enabled = True
                lblStatementNewBalance.Enabled = True
                dtpDateStatementClosed.Enabled = True
                dtpPaymentDueDate.Enabled = True
                txtStatementNewBalance.Enabled = True
            Case Else
                lblDateStatementClosed.Enabled = False
                lblPaymentDueDate.Enabled = False
                lblStatementNewBalance.Enabled = False
                dtpDateStatementClosed.Enabled = False
                dtpPaymentDueDate.Enabled = False
                txtStatementNewBalance.Enabled = False
        End Select
    End Sub
#End Region
#Region "Property procedures"
    Public WriteOnly Property CreditCardKey() As String
        Set(ByVal Value As String)
            mtCreditCardKey = Value
        End Set
    End Property
    Public ReadOnly Property HasStatement() As Boolean
        Get
            Return mbHasStatement
        End Get
    End Property
    Public ReadOnly Property UserCancelled() As Boolean
        Get
            Return mbUserCancelled
        End Get
    End Property
#End Region
#Region "Private methods"
    ''' <summary>
    ''' CreditCardKey must name an existing card, because the index is used unchecked. Returns False
    ''' only when statement validation fails, and then nothing is saved and NewCard stays set.
    ''' </summary>
    Private Function SavedOK() As Boolean
        Dim bOK As Boolean = False              'Indicates if everything went ok
        Dim oCreditCards As New C_Credit_Cards(gtApp_Credit_Card_Path) 'The data object
        Dim iCardIndex As Integer               'Location of card to be merged
        Dim oCard As C_Credit_Card              'The object representation of the card
        Dim oEdit As C_Credit_Card_Editor       'The object to validate the statement

        iCardIndex = oCreditCards.IndexOf(mtCreditCardKey)
        oCard = oCreditCards.Item(iCardIndex)

        ' Every other option skips the statement and only clears the new card flag.
        If rdoHaveStatement.Checked = True Then
            Dim bOK1 As Boolean             'Indicates if the statement data exists
            Dim oStatement As C_Credit_Cards_Statement  'Statement data

            'Validate controls
            oEdit = New C_Credit_Card_Editor
            bOK1 = oEdit.StatementOK(Me.dtpDateStatementClosed, Me.dtpPaymentDueDate)
            'load credit card statement object
            If bOK1 = True Then
                oStatement = New C_Credit_Cards_Statement
                With oStatement
                    .ClosingDate = dtpDateStatementClosed.Value
                    .PaymentDueDate = dtpPaymentDueDate.Value
                    ' StatementOK checks only the two dates, so the balance text is not validated
                    ' there.
                    .NewBalance = New C_StringMethods().DecimalFromText(txtStatementNewBalance.Text)
                End With
                oCard.AddStatement(oStatement)
                oStatement = Nothing
                mbHasStatement = True
            Else
                oCard = Nothing
                oCreditCards = Nothing
                Exit Function
            End If
        End If

        'Remove new card flag to indicate we've entered data for this card
        oCard.NewCard = False

        ' Puts the card back in its slot before saving the whole collection.
        oCreditCards.Item(iCardIndex) = oCard
        oCreditCards.Save()

        oCard = Nothing
        oCreditCards = Nothing
        bOK = True
        Return bOK
    End Function
#End Region
End Class
