<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Options
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.grpProgram = New System.Windows.Forms.GroupBox()
        Me.chkHideFavoriteContacts = New System.Windows.Forms.CheckBox()
        Me.chkAutoCheckForUpdates = New System.Windows.Forms.CheckBox()
        Me.chkShowSplashScreen = New System.Windows.Forms.CheckBox()
        Me.chkShowOpenBudget = New System.Windows.Forms.CheckBox()
        Me.grpBudgetSpace = New System.Windows.Forms.GroupBox()
        Me.grpEmailAddresses = New System.Windows.Forms.GroupBox()
        Me.rdoEmailAddresses_CopyAddress = New System.Windows.Forms.RadioButton()
        Me.rdoEmailAddresses_DefaultEmail = New System.Windows.Forms.RadioButton()
        Me.rdoEmailAddresses_AskMe = New System.Windows.Forms.RadioButton()
        Me.grpBrowserLinkOption = New System.Windows.Forms.GroupBox()
        Me.rdoBrowserLinks_CopyLink = New System.Windows.Forms.RadioButton()
        Me.rdoBrowserLinks_DefaultBrowser = New System.Windows.Forms.RadioButton()
        Me.rdoBrowserLinks_AskMe = New System.Windows.Forms.RadioButton()
        Me.grpRowColorScheme = New System.Windows.Forms.GroupBox()
        Me.rdoRowColor_Outgo = New System.Windows.Forms.RadioButton()
        Me.rdoRowColor_None = New System.Windows.Forms.RadioButton()
        Me.chkShowAdjustReminder = New System.Windows.Forms.CheckBox()
        Me.chkShowDepositReminder = New System.Windows.Forms.CheckBox()
        Me.chkGridlines = New System.Windows.Forms.CheckBox()
        Me.chkSubtotalAllOnExit = New System.Windows.Forms.CheckBox()
        Me.chkHideSMWhenNoSetAsideScheduled = New System.Windows.Forms.CheckBox()
        Me.chkStartAtBottom = New System.Windows.Forms.CheckBox()
        Me.chkHideCreditCardsWhenNoPaymentDue = New System.Windows.Forms.CheckBox()
        Me.chkShowZeros = New System.Windows.Forms.CheckBox()
        Me.chkHideBillsWhenNoPaymentDue = New System.Windows.Forms.CheckBox()
        Me.chkShowPaymentCategories = New System.Windows.Forms.CheckBox()
        Me.nudColumnAdjustment = New System.Windows.Forms.NumericUpDown()
        Me.lblColumnAdjustment_ToDates = New System.Windows.Forms.Label()
        Me.lblColumnAdjustmentAdd = New System.Windows.Forms.Label()
        Me.chkShowAutoDeposits = New System.Windows.Forms.CheckBox()
        Me.chkShowBackupReminder = New System.Windows.Forms.CheckBox()
        Me.grpProgram.SuspendLayout()
        Me.grpBudgetSpace.SuspendLayout()
        Me.grpEmailAddresses.SuspendLayout()
        Me.grpBrowserLinkOption.SuspendLayout()
        Me.grpRowColorScheme.SuspendLayout()
        CType(Me.nudColumnAdjustment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnOK.Location = New System.Drawing.Point(600, 536)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'grpProgram
        '
        Me.grpProgram.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpProgram.Controls.Add(Me.chkHideFavoriteContacts)
        Me.grpProgram.Controls.Add(Me.chkAutoCheckForUpdates)
        Me.grpProgram.Controls.Add(Me.chkShowSplashScreen)
        Me.grpProgram.Controls.Add(Me.chkShowOpenBudget)
        Me.grpProgram.Location = New System.Drawing.Point(22, 21)
        Me.grpProgram.Name = "grpProgram"
        Me.grpProgram.Size = New System.Drawing.Size(653, 107)
        Me.grpProgram.TabIndex = 0
        Me.grpProgram.TabStop = False
        Me.grpProgram.Text = "  Program-wide  "
        '
        'chkHideFavoriteContacts
        '
        Me.chkHideFavoriteContacts.AutoSize = True
        Me.chkHideFavoriteContacts.Location = New System.Drawing.Point(370, 27)
        Me.chkHideFavoriteContacts.Name = "chkHideFavoriteContacts"
        Me.chkHideFavoriteContacts.Size = New System.Drawing.Size(139, 17)
        Me.chkHideFavoriteContacts.TabIndex = 3
        Me.chkHideFavoriteContacts.Text = "Show Favorite Contacts"
        Me.chkHideFavoriteContacts.UseVisualStyleBackColor = True
        '
        'chkAutoCheckForUpdates
        '
        Me.chkAutoCheckForUpdates.AutoSize = True
        Me.chkAutoCheckForUpdates.Location = New System.Drawing.Point(16, 27)
        Me.chkAutoCheckForUpdates.Name = "chkAutoCheckForUpdates"
        Me.chkAutoCheckForUpdates.Size = New System.Drawing.Size(218, 17)
        Me.chkAutoCheckForUpdates.TabIndex = 0
        Me.chkAutoCheckForUpdates.Text = "Automatically check for program updates"
        Me.chkAutoCheckForUpdates.UseVisualStyleBackColor = True
        '
        'chkShowSplashScreen
        '
        Me.chkShowSplashScreen.AutoSize = True
        Me.chkShowSplashScreen.Location = New System.Drawing.Point(16, 50)
        Me.chkShowSplashScreen.Name = "chkShowSplashScreen"
        Me.chkShowSplashScreen.Size = New System.Drawing.Size(209, 17)
        Me.chkShowSplashScreen.TabIndex = 1
        Me.chkShowSplashScreen.Text = "Show splash screen at program startup"
        Me.chkShowSplashScreen.UseVisualStyleBackColor = True
        '
        'chkShowOpenBudget
        '
        Me.chkShowOpenBudget.AutoSize = True
        Me.chkShowOpenBudget.Location = New System.Drawing.Point(16, 73)
        Me.chkShowOpenBudget.Name = "chkShowOpenBudget"
        Me.chkShowOpenBudget.Size = New System.Drawing.Size(354, 17)
        Me.chkShowOpenBudget.TabIndex = 2
        Me.chkShowOpenBudget.Text = "Show the open Cash Plan at startup when there are two or more"
        Me.chkShowOpenBudget.UseVisualStyleBackColor = True
        '
        'grpBudgetSpace
        '
        Me.grpBudgetSpace.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpBudgetSpace.Controls.Add(Me.grpEmailAddresses)
        Me.grpBudgetSpace.Controls.Add(Me.grpBrowserLinkOption)
        Me.grpBudgetSpace.Controls.Add(Me.grpRowColorScheme)
        Me.grpBudgetSpace.Controls.Add(Me.chkShowAdjustReminder)
        Me.grpBudgetSpace.Controls.Add(Me.chkShowDepositReminder)
        Me.grpBudgetSpace.Controls.Add(Me.chkGridlines)
        Me.grpBudgetSpace.Controls.Add(Me.chkSubtotalAllOnExit)
        Me.grpBudgetSpace.Controls.Add(Me.chkHideSMWhenNoSetAsideScheduled)
        Me.grpBudgetSpace.Controls.Add(Me.chkStartAtBottom)
        Me.grpBudgetSpace.Controls.Add(Me.chkHideCreditCardsWhenNoPaymentDue)
        Me.grpBudgetSpace.Controls.Add(Me.chkShowZeros)
        Me.grpBudgetSpace.Controls.Add(Me.chkHideBillsWhenNoPaymentDue)
        Me.grpBudgetSpace.Controls.Add(Me.chkShowPaymentCategories)
        Me.grpBudgetSpace.Controls.Add(Me.nudColumnAdjustment)
        Me.grpBudgetSpace.Controls.Add(Me.lblColumnAdjustment_ToDates)
        Me.grpBudgetSpace.Controls.Add(Me.lblColumnAdjustmentAdd)
        Me.grpBudgetSpace.Controls.Add(Me.chkShowAutoDeposits)
        Me.grpBudgetSpace.Controls.Add(Me.chkShowBackupReminder)
        Me.grpBudgetSpace.Location = New System.Drawing.Point(22, 134)
        Me.grpBudgetSpace.Name = "grpBudgetSpace"
        Me.grpBudgetSpace.Size = New System.Drawing.Size(653, 388)
        Me.grpBudgetSpace.TabIndex = 1
        Me.grpBudgetSpace.TabStop = False
        Me.grpBudgetSpace.Text = "  The open Cash Plan only  "
        '
        'grpEmailAddresses
        '
        Me.grpEmailAddresses.Controls.Add(Me.rdoEmailAddresses_CopyAddress)
        Me.grpEmailAddresses.Controls.Add(Me.rdoEmailAddresses_DefaultEmail)
        Me.grpEmailAddresses.Controls.Add(Me.rdoEmailAddresses_AskMe)
        Me.grpEmailAddresses.Location = New System.Drawing.Point(370, 198)
        Me.grpEmailAddresses.Name = "grpEmailAddresses"
        Me.grpEmailAddresses.Size = New System.Drawing.Size(255, 91)
        Me.grpEmailAddresses.TabIndex = 14
        Me.grpEmailAddresses.TabStop = False
        Me.grpEmailAddresses.Text = "  Email addresses  "
        '
        'rdoEmailAddresses_CopyAddress
        '
        Me.rdoEmailAddresses_CopyAddress.AutoSize = True
        Me.rdoEmailAddresses_CopyAddress.Location = New System.Drawing.Point(15, 65)
        Me.rdoEmailAddresses_CopyAddress.Name = "rdoEmailAddresses_CopyAddress"
        Me.rdoEmailAddresses_CopyAddress.Size = New System.Drawing.Size(147, 17)
        Me.rdoEmailAddresses_CopyAddress.TabIndex = 2
        Me.rdoEmailAddresses_CopyAddress.TabStop = True
        Me.rdoEmailAddresses_CopyAddress.Text = "Copy address to clipboard"
        Me.rdoEmailAddresses_CopyAddress.UseVisualStyleBackColor = True
        '
        'rdoEmailAddresses_DefaultEmail
        '
        Me.rdoEmailAddresses_DefaultEmail.AutoSize = True
        Me.rdoEmailAddresses_DefaultEmail.Location = New System.Drawing.Point(15, 42)
        Me.rdoEmailAddresses_DefaultEmail.Name = "rdoEmailAddresses_DefaultEmail"
        Me.rdoEmailAddresses_DefaultEmail.Size = New System.Drawing.Size(134, 17)
        Me.rdoEmailAddresses_DefaultEmail.TabIndex = 1
        Me.rdoEmailAddresses_DefaultEmail.TabStop = True
        Me.rdoEmailAddresses_DefaultEmail.Text = "Open default email app"
        Me.rdoEmailAddresses_DefaultEmail.UseVisualStyleBackColor = True
        '
        'rdoEmailAddresses_AskMe
        '
        Me.rdoEmailAddresses_AskMe.AutoSize = True
        Me.rdoEmailAddresses_AskMe.Location = New System.Drawing.Point(15, 19)
        Me.rdoEmailAddresses_AskMe.Name = "rdoEmailAddresses_AskMe"
        Me.rdoEmailAddresses_AskMe.Size = New System.Drawing.Size(60, 17)
        Me.rdoEmailAddresses_AskMe.TabIndex = 0
        Me.rdoEmailAddresses_AskMe.TabStop = True
        Me.rdoEmailAddresses_AskMe.Text = "Ask me"
        Me.rdoEmailAddresses_AskMe.UseVisualStyleBackColor = True
        '
        'grpBrowserLinkOption
        '
        Me.grpBrowserLinkOption.Controls.Add(Me.rdoBrowserLinks_CopyLink)
        Me.grpBrowserLinkOption.Controls.Add(Me.rdoBrowserLinks_DefaultBrowser)
        Me.grpBrowserLinkOption.Controls.Add(Me.rdoBrowserLinks_AskMe)
        Me.grpBrowserLinkOption.Location = New System.Drawing.Point(370, 100)
        Me.grpBrowserLinkOption.Name = "grpBrowserLinkOption"
        Me.grpBrowserLinkOption.Size = New System.Drawing.Size(255, 92)
        Me.grpBrowserLinkOption.TabIndex = 13
        Me.grpBrowserLinkOption.TabStop = False
        Me.grpBrowserLinkOption.Text = "  Browser links  "
        '
        'rdoBrowserLinks_CopyLink
        '
        Me.rdoBrowserLinks_CopyLink.AutoSize = True
        Me.rdoBrowserLinks_CopyLink.Location = New System.Drawing.Point(15, 65)
        Me.rdoBrowserLinks_CopyLink.Name = "rdoBrowserLinks_CopyLink"
        Me.rdoBrowserLinks_CopyLink.Size = New System.Drawing.Size(126, 17)
        Me.rdoBrowserLinks_CopyLink.TabIndex = 2
        Me.rdoBrowserLinks_CopyLink.TabStop = True
        Me.rdoBrowserLinks_CopyLink.Text = "Copy link to clipboard"
        Me.rdoBrowserLinks_CopyLink.UseVisualStyleBackColor = True
        '
        'rdoBrowserLinks_DefaultBrowser
        '
        Me.rdoBrowserLinks_DefaultBrowser.AutoSize = True
        Me.rdoBrowserLinks_DefaultBrowser.Location = New System.Drawing.Point(15, 42)
        Me.rdoBrowserLinks_DefaultBrowser.Name = "rdoBrowserLinks_DefaultBrowser"
        Me.rdoBrowserLinks_DefaultBrowser.Size = New System.Drawing.Size(126, 17)
        Me.rdoBrowserLinks_DefaultBrowser.TabIndex = 1
        Me.rdoBrowserLinks_DefaultBrowser.TabStop = True
        Me.rdoBrowserLinks_DefaultBrowser.Text = "Open default browser"
        Me.rdoBrowserLinks_DefaultBrowser.UseVisualStyleBackColor = True
        '
        'rdoBrowserLinks_AskMe
        '
        Me.rdoBrowserLinks_AskMe.AutoSize = True
        Me.rdoBrowserLinks_AskMe.Location = New System.Drawing.Point(15, 19)
        Me.rdoBrowserLinks_AskMe.Name = "rdoBrowserLinks_AskMe"
        Me.rdoBrowserLinks_AskMe.Size = New System.Drawing.Size(60, 17)
        Me.rdoBrowserLinks_AskMe.TabIndex = 0
        Me.rdoBrowserLinks_AskMe.TabStop = True
        Me.rdoBrowserLinks_AskMe.Text = "Ask me"
        Me.rdoBrowserLinks_AskMe.UseVisualStyleBackColor = True
        '
        'grpRowColorScheme
        '
        Me.grpRowColorScheme.Controls.Add(Me.rdoRowColor_Outgo)
        Me.grpRowColorScheme.Controls.Add(Me.rdoRowColor_None)
        Me.grpRowColorScheme.Location = New System.Drawing.Point(370, 27)
        Me.grpRowColorScheme.Name = "grpRowColorScheme"
        Me.grpRowColorScheme.Size = New System.Drawing.Size(255, 67)
        Me.grpRowColorScheme.TabIndex = 12
        Me.grpRowColorScheme.TabStop = False
        Me.grpRowColorScheme.Text = "  Row color scheme  "
        '
        'rdoRowColor_Outgo
        '
        Me.rdoRowColor_Outgo.AutoSize = True
        Me.rdoRowColor_Outgo.Location = New System.Drawing.Point(15, 42)
        Me.rdoRowColor_Outgo.Name = "rdoRowColor_Outgo"
        Me.rdoRowColor_Outgo.Size = New System.Drawing.Size(121, 17)
        Me.rdoRowColor_Outgo.TabIndex = 1
        Me.rdoRowColor_Outgo.TabStop = True
        Me.rdoRowColor_Outgo.Text = "Highlight outgo rows"
        Me.rdoRowColor_Outgo.UseVisualStyleBackColor = True
        '
        'rdoRowColor_None
        '
        Me.rdoRowColor_None.AutoSize = True
        Me.rdoRowColor_None.Location = New System.Drawing.Point(15, 19)
        Me.rdoRowColor_None.Name = "rdoRowColor_None"
        Me.rdoRowColor_None.Size = New System.Drawing.Size(51, 17)
        Me.rdoRowColor_None.TabIndex = 0
        Me.rdoRowColor_None.TabStop = True
        Me.rdoRowColor_None.Text = "None"
        Me.rdoRowColor_None.UseVisualStyleBackColor = True
        '
        'chkShowAdjustReminder
        '
        Me.chkShowAdjustReminder.AutoSize = True
        Me.chkShowAdjustReminder.Location = New System.Drawing.Point(16, 73)
        Me.chkShowAdjustReminder.Name = "chkShowAdjustReminder"
        Me.chkShowAdjustReminder.Size = New System.Drawing.Size(228, 17)
        Me.chkShowAdjustReminder.TabIndex = 2
        Me.chkShowAdjustReminder.Text = "Show adjust credit card payments reminder"
        Me.chkShowAdjustReminder.UseVisualStyleBackColor = True
        '
        'chkShowDepositReminder
        '
        Me.chkShowDepositReminder.AutoSize = True
        Me.chkShowDepositReminder.Location = New System.Drawing.Point(16, 50)
        Me.chkShowDepositReminder.Name = "chkShowDepositReminder"
        Me.chkShowDepositReminder.Size = New System.Drawing.Size(229, 17)
        Me.chkShowDepositReminder.TabIndex = 1
        Me.chkShowDepositReminder.Text = "Show deposit cannot be changed reminder"
        Me.chkShowDepositReminder.UseVisualStyleBackColor = True
        '
        'chkGridlines
        '
        Me.chkGridlines.AutoSize = True
        Me.chkGridlines.Location = New System.Drawing.Point(16, 142)
        Me.chkGridlines.Name = "chkGridlines"
        Me.chkGridlines.Size = New System.Drawing.Size(94, 17)
        Me.chkGridlines.TabIndex = 5
        Me.chkGridlines.Text = "Show gridlines"
        Me.chkGridlines.UseVisualStyleBackColor = True
        '
        'chkSubtotalAllOnExit
        '
        Me.chkSubtotalAllOnExit.AutoSize = True
        Me.chkSubtotalAllOnExit.Location = New System.Drawing.Point(16, 211)
        Me.chkSubtotalAllOnExit.Name = "chkSubtotalAllOnExit"
        Me.chkSubtotalAllOnExit.Size = New System.Drawing.Size(177, 17)
        Me.chkSubtotalAllOnExit.TabIndex = 8
        Me.chkSubtotalAllOnExit.Text = "Subtotal all of the groups on exit"
        Me.chkSubtotalAllOnExit.UseVisualStyleBackColor = True
        '
        'chkHideSMWhenNoSetAsideScheduled
        '
        Me.chkHideSMWhenNoSetAsideScheduled.AutoSize = True
        Me.chkHideSMWhenNoSetAsideScheduled.Location = New System.Drawing.Point(16, 234)
        Me.chkHideSMWhenNoSetAsideScheduled.Name = "chkHideSMWhenNoSetAsideScheduled"
        Me.chkHideSMWhenNoSetAsideScheduled.Size = New System.Drawing.Size(302, 17)
        Me.chkHideSMWhenNoSetAsideScheduled.TabIndex = 9
        Me.chkHideSMWhenNoSetAsideScheduled.Text = "Hide the Allowance row when no set asides are scheduled"
        Me.chkHideSMWhenNoSetAsideScheduled.UseVisualStyleBackColor = True
        '
        'chkStartAtBottom
        '
        Me.chkStartAtBottom.AutoSize = True
        Me.chkStartAtBottom.Location = New System.Drawing.Point(16, 119)
        Me.chkStartAtBottom.Name = "chkStartAtBottom"
        Me.chkStartAtBottom.Size = New System.Drawing.Size(228, 17)
        Me.chkStartAtBottom.TabIndex = 4
        Me.chkStartAtBottom.Text = "Show the bottom of the Cash Plan at startup"
        Me.chkStartAtBottom.UseVisualStyleBackColor = True
        '
        'chkHideCreditCardsWhenNoPaymentDue
        '
        Me.chkHideCreditCardsWhenNoPaymentDue.AutoSize = True
        Me.chkHideCreditCardsWhenNoPaymentDue.Location = New System.Drawing.Point(16, 280)
        Me.chkHideCreditCardsWhenNoPaymentDue.Name = "chkHideCreditCardsWhenNoPaymentDue"
        Me.chkHideCreditCardsWhenNoPaymentDue.Size = New System.Drawing.Size(282, 17)
        Me.chkHideCreditCardsWhenNoPaymentDue.TabIndex = 11
        Me.chkHideCreditCardsWhenNoPaymentDue.Text = "Hide all credit cards that have no payments scheduled"
        Me.chkHideCreditCardsWhenNoPaymentDue.UseVisualStyleBackColor = True
        '
        'chkShowZeros
        '
        Me.chkShowZeros.AutoSize = True
        Me.chkShowZeros.Location = New System.Drawing.Point(16, 165)
        Me.chkShowZeros.Name = "chkShowZeros"
        Me.chkShowZeros.Size = New System.Drawing.Size(119, 17)
        Me.chkShowZeros.TabIndex = 6
        Me.chkShowZeros.Text = "Show zero amounts"
        Me.chkShowZeros.UseVisualStyleBackColor = True
        '
        'chkHideBillsWhenNoPaymentDue
        '
        Me.chkHideBillsWhenNoPaymentDue.AutoSize = True
        Me.chkHideBillsWhenNoPaymentDue.Location = New System.Drawing.Point(16, 257)
        Me.chkHideBillsWhenNoPaymentDue.Name = "chkHideBillsWhenNoPaymentDue"
        Me.chkHideBillsWhenNoPaymentDue.Size = New System.Drawing.Size(244, 17)
        Me.chkHideBillsWhenNoPaymentDue.TabIndex = 10
        Me.chkHideBillsWhenNoPaymentDue.Text = "Hide all bills that have no payments scheduled"
        Me.chkHideBillsWhenNoPaymentDue.UseVisualStyleBackColor = True
        '
        'chkShowPaymentCategories
        '
        Me.chkShowPaymentCategories.AutoSize = True
        Me.chkShowPaymentCategories.Location = New System.Drawing.Point(16, 188)
        Me.chkShowPaymentCategories.Name = "chkShowPaymentCategories"
        Me.chkShowPaymentCategories.Size = New System.Drawing.Size(215, 17)
        Me.chkShowPaymentCategories.TabIndex = 7
        Me.chkShowPaymentCategories.Text = "Show outgo categories in the Bills group"
        Me.chkShowPaymentCategories.UseVisualStyleBackColor = True
        '
        'nudColumnAdjustment
        '
        Me.nudColumnAdjustment.Location = New System.Drawing.Point(230, 335)
        Me.nudColumnAdjustment.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.nudColumnAdjustment.Name = "nudColumnAdjustment"
        Me.nudColumnAdjustment.Size = New System.Drawing.Size(41, 20)
        Me.nudColumnAdjustment.TabIndex = 14
        '
        'lblColumnAdjustment_ToDates
        '
        Me.lblColumnAdjustment_ToDates.AutoSize = True
        Me.lblColumnAdjustment_ToDates.Location = New System.Drawing.Point(275, 337)
        Me.lblColumnAdjustment_ToDates.Name = "lblColumnAdjustment_ToDates"
        Me.lblColumnAdjustment_ToDates.Size = New System.Drawing.Size(170, 13)
        Me.lblColumnAdjustment_ToDates.TabIndex = 83
        Me.lblColumnAdjustment_ToDates.Text = "days to the Cash Plan column dates"
        '
        'lblColumnAdjustmentAdd
        '
        Me.lblColumnAdjustmentAdd.AutoSize = True
        Me.lblColumnAdjustmentAdd.Location = New System.Drawing.Point(201, 337)
        Me.lblColumnAdjustmentAdd.Name = "lblColumnAdjustmentAdd"
        Me.lblColumnAdjustmentAdd.Size = New System.Drawing.Size(26, 13)
        Me.lblColumnAdjustmentAdd.TabIndex = 82
        Me.lblColumnAdjustmentAdd.Text = "Add"
        '
        'chkShowAutoDeposits
        '
        Me.chkShowAutoDeposits.AutoSize = True
        Me.chkShowAutoDeposits.Location = New System.Drawing.Point(16, 27)
        Me.chkShowAutoDeposits.Name = "chkShowAutoDeposits"
        Me.chkShowAutoDeposits.Size = New System.Drawing.Size(122, 17)
        Me.chkShowAutoDeposits.TabIndex = 0
        Me.chkShowAutoDeposits.Text = "Show Auto Deposits"
        Me.chkShowAutoDeposits.UseVisualStyleBackColor = True
        '
        'chkShowBackupReminder
        '
        Me.chkShowBackupReminder.AutoSize = True
        Me.chkShowBackupReminder.Location = New System.Drawing.Point(16, 96)
        Me.chkShowBackupReminder.Name = "chkShowBackupReminder"
        Me.chkShowBackupReminder.Size = New System.Drawing.Size(135, 17)
        Me.chkShowBackupReminder.TabIndex = 3
        Me.chkShowBackupReminder.Text = "Show backup reminder"
        Me.chkShowBackupReminder.UseVisualStyleBackColor = True
        '
        'F_Options
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(698, 571)
        Me.Controls.Add(Me.grpBudgetSpace)
        Me.Controls.Add(Me.grpProgram)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Options"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        Me.grpProgram.ResumeLayout(False)
        Me.grpProgram.PerformLayout()
        Me.grpBudgetSpace.ResumeLayout(False)
        Me.grpBudgetSpace.PerformLayout()
        Me.grpEmailAddresses.ResumeLayout(False)
        Me.grpEmailAddresses.PerformLayout()
        Me.grpBrowserLinkOption.ResumeLayout(False)
        Me.grpBrowserLinkOption.PerformLayout()
        Me.grpRowColorScheme.ResumeLayout(False)
        Me.grpRowColorScheme.PerformLayout()
        CType(Me.nudColumnAdjustment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents grpProgram As System.Windows.Forms.GroupBox
    Friend WithEvents chkAutoCheckForUpdates As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowSplashScreen As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowOpenBudget As System.Windows.Forms.CheckBox
    Friend WithEvents grpBudgetSpace As System.Windows.Forms.GroupBox
    Friend WithEvents chkShowBackupReminder As System.Windows.Forms.CheckBox
    Friend WithEvents chkHideFavoriteContacts As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowAutoDeposits As System.Windows.Forms.CheckBox
    Friend WithEvents chkGridlines As System.Windows.Forms.CheckBox
    Friend WithEvents chkSubtotalAllOnExit As System.Windows.Forms.CheckBox
    Friend WithEvents chkHideSMWhenNoSetAsideScheduled As System.Windows.Forms.CheckBox
    Friend WithEvents chkStartAtBottom As System.Windows.Forms.CheckBox
    Friend WithEvents chkHideCreditCardsWhenNoPaymentDue As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowZeros As System.Windows.Forms.CheckBox
    Friend WithEvents chkHideBillsWhenNoPaymentDue As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowPaymentCategories As System.Windows.Forms.CheckBox
    Friend WithEvents nudColumnAdjustment As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblColumnAdjustment_ToDates As System.Windows.Forms.Label
    Friend WithEvents lblColumnAdjustmentAdd As System.Windows.Forms.Label
    Friend WithEvents chkShowDepositReminder As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowAdjustReminder As System.Windows.Forms.CheckBox
    Friend WithEvents grpBrowserLinkOption As System.Windows.Forms.GroupBox
    Friend WithEvents rdoBrowserLinks_CopyLink As System.Windows.Forms.RadioButton
    Friend WithEvents rdoBrowserLinks_DefaultBrowser As System.Windows.Forms.RadioButton
    Friend WithEvents rdoBrowserLinks_AskMe As System.Windows.Forms.RadioButton
    Friend WithEvents grpRowColorScheme As GroupBox
    Friend WithEvents rdoRowColor_Outgo As RadioButton
    Friend WithEvents rdoRowColor_None As RadioButton
    Friend WithEvents grpEmailAddresses As GroupBox
    Friend WithEvents rdoEmailAddresses_CopyAddress As RadioButton
    Friend WithEvents rdoEmailAddresses_DefaultEmail As RadioButton
    Friend WithEvents rdoEmailAddresses_AskMe As RadioButton
End Class
