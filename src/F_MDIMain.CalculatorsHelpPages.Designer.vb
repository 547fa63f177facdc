Partial Class F_MDIMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDIMain))
        Me.btnCalculators_AddLink.UseVisualStyleBackColor = False
        Me.grpCalculators_Debt.BackColor = System.Drawing.Color.Transparent
        Me.grpCalculators_Debt.Controls.Add(Me.lblCalculators_PayoffPlans)
        Me.grpCalculators_Debt.Controls.Add(Me.lblCalculators_Loans)
        Me.grpCalculators_Debt.Controls.Add(Me.btnCalculators_DebtSnowball)
        Me.grpCalculators_Debt.Controls.Add(Me.btnCalculators_OneDebt)
        Me.grpCalculators_Debt.Controls.Add(Me.btnCalculators_RemainingBalance)
        Me.grpCalculators_Debt.Controls.Add(Me.btnCalculators_NumberOfPayments)
        Me.grpCalculators_Debt.Controls.Add(Me.btnCalculators_LoanInterestRate)
        Me.grpCalculators_Debt.Controls.Add(Me.btnCalculators_BalloonLoanPayment)
        Me.grpCalculators_Debt.Controls.Add(Me.btnCalculators_LoanPayment)
        Me.grpCalculators_Debt.Controls.Add(Me.btnCalculators_AmortizeLoan)
        Me.grpCalculators_Debt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCalculators_Debt.Location = New System.Drawing.Point(478, 100)
        Me.grpCalculators_Debt.Name = "grpCalculators_Debt"
        Me.grpCalculators_Debt.Size = New System.Drawing.Size(248, 330)
        Me.grpCalculators_Debt.TabIndex = 205
        Me.grpCalculators_Debt.TabStop = False
        Me.grpCalculators_Debt.Visible = False
        '
        'lblCalculators_PayoffPlans
        '
        Me.lblCalculators_PayoffPlans.AutoSize = True
        Me.lblCalculators_PayoffPlans.BackColor = System.Drawing.Color.Transparent
        Me.lblCalculators_PayoffPlans.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculators_PayoffPlans.ForeColor = System.Drawing.Color.White
        Me.lblCalculators_PayoffPlans.Location = New System.Drawing.Point(13, 232)
        Me.lblCalculators_PayoffPlans.Name = "lblCalculators_PayoffPlans"
        Me.lblCalculators_PayoffPlans.Size = New System.Drawing.Size(93, 19)
        Me.lblCalculators_PayoffPlans.TabIndex = 141
        Me.lblCalculators_PayoffPlans.Text = "Payoff plans"
        '
        'lblCalculators_Loans
        '
        Me.lblCalculators_Loans.AutoSize = True
        Me.lblCalculators_Loans.BackColor = System.Drawing.Color.Transparent
        Me.lblCalculators_Loans.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculators_Loans.ForeColor = System.Drawing.Color.White
        Me.lblCalculators_Loans.Location = New System.Drawing.Point(13, 20)
        Me.lblCalculators_Loans.Name = "lblCalculators_Loans"
        Me.lblCalculators_Loans.Size = New System.Drawing.Size(48, 19)
        Me.lblCalculators_Loans.TabIndex = 140
        Me.lblCalculators_Loans.Text = "Loans"
        '
        'btnCalculators_DebtSnowball
        '
        Me.btnCalculators_DebtSnowball.BackColor = System.Drawing.Color.White
        Me.btnCalculators_DebtSnowball.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_DebtSnowball.Image = CType(resources.GetObject("btnCalculators_DebtSnowball.Image"), System.Drawing.Image)
        Me.btnCalculators_DebtSnowball.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnCalculators_DebtSnowball.Location = New System.Drawing.Point(13, 283)
        Me.btnCalculators_DebtSnowball.Name = "btnCalculators_DebtSnowball"
        Me.btnCalculators_DebtSnowball.Size = New System.Drawing.Size(222, 30)
        Me.btnCalculators_DebtSnowball.TabIndex = 139
        Me.btnCalculators_DebtSnowball.TabStop = False
        Me.btnCalculators_DebtSnowball.Text = "Multiple debt snowball"
        Me.btnCalculators_DebtSnowball.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCalculators_DebtSnowball.UseVisualStyleBackColor = False
        '
        'btnCalculators_OneDebt
        '
        Me.btnCalculators_OneDebt.BackColor = System.Drawing.Color.White
        Me.btnCalculators_OneDebt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_OneDebt.Image = CType(resources.GetObject("btnCalculators_OneDebt.Image"), System.Drawing.Image)
        Me.btnCalculators_OneDebt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_OneDebt.Location = New System.Drawing.Point(13, 253)
        Me.btnCalculators_OneDebt.Name = "btnCalculators_OneDebt"
        Me.btnCalculators_OneDebt.Size = New System.Drawing.Size(222, 30)
        Me.btnCalculators_OneDebt.TabIndex = 138
        Me.btnCalculators_OneDebt.TabStop = False
        Me.btnCalculators_OneDebt.Text = "One debt"
        Me.btnCalculators_OneDebt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCalculators_OneDebt.UseVisualStyleBackColor = False
        '
        'btnCalculators_RemainingBalance
        '
        Me.btnCalculators_RemainingBalance.BackColor = System.Drawing.Color.White
        Me.btnCalculators_RemainingBalance.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_RemainingBalance.Image = CType(resources.GetObject("btnCalculators_RemainingBalance.Image"), System.Drawing.Image)
        Me.btnCalculators_RemainingBalance.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_RemainingBalance.Location = New System.Drawing.Point(13, 191)
        Me.btnCalculators_RemainingBalance.Name = "btnCalculators_RemainingBalance"
        Me.btnCalculators_RemainingBalance.Size = New System.Drawing.Size(222, 30)
        Me.btnCalculators_RemainingBalance.TabIndex = 137
        Me.btnCalculators_RemainingBalance.TabStop = False
        Me.btnCalculators_RemainingBalance.Text = "Remaining loan balance"
        Me.btnCalculators_RemainingBalance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCalculators_RemainingBalance.UseVisualStyleBackColor = False
        '
        'btnCalculators_NumberOfPayments
        '
        Me.btnCalculators_NumberOfPayments.BackColor = System.Drawing.Color.White
        Me.btnCalculators_NumberOfPayments.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_NumberOfPayments.Image = CType(resources.GetObject("btnCalculators_NumberOfPayments.Image"), System.Drawing.Image)
        Me.btnCalculators_NumberOfPayments.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_NumberOfPayments.Location = New System.Drawing.Point(13, 161)
        Me.btnCalculators_NumberOfPayments.Name = "btnCalculators_NumberOfPayments"
        Me.btnCalculators_NumberOfPayments.Size = New System.Drawing.Size(222, 30)
        Me.btnCalculators_NumberOfPayments.TabIndex = 136
        Me.btnCalculators_NumberOfPayments.TabStop = False
        Me.btnCalculators_NumberOfPayments.Text = "Number of payments"
        Me.btnCalculators_NumberOfPayments.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCalculators_NumberOfPayments.UseVisualStyleBackColor = False
        '
        'btnCalculators_LoanInterestRate
        '
        Me.btnCalculators_LoanInterestRate.BackColor = System.Drawing.Color.White
        Me.btnCalculators_LoanInterestRate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_LoanInterestRate.Image = CType(resources.GetObject("btnCalculators_LoanInterestRate.Image"), System.Drawing.Image)
        Me.btnCalculators_LoanInterestRate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_LoanInterestRate.Location = New System.Drawing.Point(13, 131)
        Me.btnCalculators_LoanInterestRate.Name = "btnCalculators_LoanInterestRate"
        Me.btnCalculators_LoanInterestRate.Size = New System.Drawing.Size(222, 30)
        Me.btnCalculators_LoanInterestRate.TabIndex = 135
        Me.btnCalculators_LoanInterestRate.TabStop = False
        Me.btnCalculators_LoanInterestRate.Text = "Loan interest rate"
        Me.btnCalculators_LoanInterestRate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCalculators_LoanInterestRate.UseVisualStyleBackColor = False
        '
        'btnCalculators_BalloonLoanPayment
        '
        Me.btnCalculators_BalloonLoanPayment.BackColor = System.Drawing.Color.White
        Me.btnCalculators_BalloonLoanPayment.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_BalloonLoanPayment.Image = CType(resources.GetObject("btnCalculators_BalloonLoanPayment.Image"), System.Drawing.Image)
        Me.btnCalculators_BalloonLoanPayment.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_BalloonLoanPayment.Location = New System.Drawing.Point(13, 101)
        Me.btnCalculators_BalloonLoanPayment.Name = "btnCalculators_BalloonLoanPayment"
        Me.btnCalculators_BalloonLoanPayment.Size = New System.Drawing.Size(222, 30)
        Me.btnCalculators_BalloonLoanPayment.TabIndex = 134
        Me.btnCalculators_BalloonLoanPayment.TabStop = False
        Me.btnCalculators_BalloonLoanPayment.Text = "Balloon loan payment"
        Me.btnCalculators_BalloonLoanPayment.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCalculators_BalloonLoanPayment.UseVisualStyleBackColor = False
        '
        'btnCalculators_LoanPayment
        '
        Me.btnCalculators_LoanPayment.BackColor = System.Drawing.Color.White
        Me.btnCalculators_LoanPayment.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_LoanPayment.Image = CType(resources.GetObject("btnCalculators_LoanPayment.Image"), System.Drawing.Image)
        Me.btnCalculators_LoanPayment.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_LoanPayment.Location = New System.Drawing.Point(13, 71)
        Me.btnCalculators_LoanPayment.Name = "btnCalculators_LoanPayment"
        Me.btnCalculators_LoanPayment.Size = New System.Drawing.Size(222, 30)
        Me.btnCalculators_LoanPayment.TabIndex = 133
        Me.btnCalculators_LoanPayment.TabStop = False
        Me.btnCalculators_LoanPayment.Text = "Loan payment"
        Me.btnCalculators_LoanPayment.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCalculators_LoanPayment.UseVisualStyleBackColor = False
        '
        'btnCalculators_AmortizeLoan
        '
        Me.btnCalculators_AmortizeLoan.BackColor = System.Drawing.Color.White
        Me.btnCalculators_AmortizeLoan.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_AmortizeLoan.Image = CType(resources.GetObject("btnCalculators_AmortizeLoan.Image"), System.Drawing.Image)
        Me.btnCalculators_AmortizeLoan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_AmortizeLoan.Location = New System.Drawing.Point(13, 41)
        Me.btnCalculators_AmortizeLoan.Name = "btnCalculators_AmortizeLoan"
        Me.btnCalculators_AmortizeLoan.Size = New System.Drawing.Size(222, 30)
        Me.btnCalculators_AmortizeLoan.TabIndex = 132
        Me.btnCalculators_AmortizeLoan.TabStop = False
        Me.btnCalculators_AmortizeLoan.Text = "Amortize loan"
        Me.btnCalculators_AmortizeLoan.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCalculators_AmortizeLoan.UseVisualStyleBackColor = False
        '
        'grpCalculators_Saving
        '
        Me.grpCalculators_Saving.BackColor = System.Drawing.Color.Transparent
        Me.grpCalculators_Saving.Controls.Add(Me.btnCalculators_DoublingTime)
        Me.grpCalculators_Saving.Controls.Add(Me.btnCalculators_SimpleInterest)
        Me.grpCalculators_Saving.Controls.Add(Me.btnCalculators_CompoundInterest)
        Me.grpCalculators_Saving.Controls.Add(Me.btnCalculators_SolveForN)
        Me.grpCalculators_Saving.Controls.Add(Me.btnCalculators_PaymentAnnuity)
        Me.grpCalculators_Saving.Controls.Add(Me.btnCalculators_GrowingAnnuity)
        Me.grpCalculators_Saving.Controls.Add(Me.btnCalculators_AnnuityOrdinaryDue)
        Me.grpCalculators_Saving.Controls.Add(Me.btnCalculators_AnnualPercentYield)
        Me.grpCalculators_Saving.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCalculators_Saving.Location = New System.Drawing.Point(198, 182)
        Me.grpCalculators_Saving.Name = "grpCalculators_Saving"
        Me.grpCalculators_Saving.Size = New System.Drawing.Size(248, 285)
        Me.grpCalculators_Saving.TabIndex = 204
        Me.grpCalculators_Saving.TabStop = False
        Me.grpCalculators_Saving.Visible = False
        '
        'btnCalculators_DoublingTime
        '
        Me.btnCalculators_DoublingTime.BackColor = System.Drawing.Color.White
        Me.btnCalculators_DoublingTime.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_DoublingTime.Image = CType(resources.GetObject("btnCalculators_DoublingTime.Image"), System.Drawing.Image)
        Me.btnCalculators_DoublingTime.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_DoublingTime.Location = New System.Drawing.Point(14, 237)
        Me.btnCalculators_DoublingTime.Name = "btnCalculators_DoublingTime"
        Me.btnCalculators_DoublingTime.Size = New System.Drawing.Size(222, 30)
        Me.btnCalculators_DoublingTime.TabIndex = 134
        Me.btnCalculators_DoublingTime.TabStop = False
        Me.btnCalculators_DoublingTime.Text = "Doubling time"
        Me.btnCalculators_DoublingTime.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCalculators_DoublingTime.UseVisualStyleBackColor = False
        '
        'btnCalculators_SimpleInterest
        '
        Me.btnCalculators_SimpleInterest.BackColor = System.Drawing.Color.White
        Me.btnCalculators_SimpleInterest.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_SimpleInterest.Image = CType(resources.GetObject("btnCalculators_SimpleInterest.Image"), System.Drawing.Image)
        Me.btnCalculators_SimpleInterest.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_SimpleInterest.Location = New System.Drawing.Point(14, 207)
        Me.btnCalculators_SimpleInterest.Name = "btnCalculators_SimpleInterest"
        Me.btnCalculators_SimpleInterest.Size = New System.Drawing.Size(222, 30)
        Me.btnCalculators_SimpleInterest.TabIndex = 133
        Me.btnCalculators_SimpleInterest.TabStop = False
        Me.btnCalculators_SimpleInterest.Text = "Simple interest"
        Me.btnCalculators_SimpleInterest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCalculators_SimpleInterest.UseVisualStyleBackColor = False
        '
        'btnCalculators_CompoundInterest
        '
        Me.btnCalculators_CompoundInterest.BackColor = System.Drawing.Color.White
        Me.btnCalculators_CompoundInterest.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_CompoundInterest.Image = CType(resources.GetObject("btnCalculators_CompoundInterest.Image"), System.Drawing.Image)
        Me.btnCalculators_CompoundInterest.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_CompoundInterest.Location = New System.Drawing.Point(14, 177)
        Me.btnCalculators_CompoundInterest.Name = "btnCalculators_CompoundInterest"
        Me.btnCalculators_CompoundInterest.Size = New System.Drawing.Size(222, 30)
        Me.btnCalculators_CompoundInterest.TabIndex = 132
        Me.btnCalculators_CompoundInterest.TabStop = False
        Me.btnCalculators_CompoundInterest.Text = "Compound interest"
        Me.btnCalculators_CompoundInterest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCalculators_CompoundInterest.UseVisualStyleBackColor = False
        '
        'btnCalculators_SolveForN
        '
        Me.btnCalculators_SolveForN.BackColor = System.Drawing.Color.White
        Me.btnCalculators_SolveForN.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_SolveForN.Image = CType(resources.GetObject("btnCalculators_SolveForN.Image"), System.Drawing.Image)
        Me.btnCalculators_SolveForN.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_SolveForN.Location = New System.Drawing.Point(14, 147)
        Me.btnCalculators_SolveForN.Name = "btnCalculators_SolveForN"
        Me.btnCalculators_SolveForN.Size = New System.Drawing.Size(222, 30)
        Me.btnCalculators_SolveForN.TabIndex = 131
        Me.btnCalculators_SolveForN.TabStop = False
        Me.btnCalculators_SolveForN.Text = "Annuity - solve for n"
        Me.btnCalculators_SolveForN.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCalculators_SolveForN.UseVisualStyleBackColor = False
        '
        'btnCalculators_PaymentAnnuity
        '
        Me.btnCalculators_PaymentAnnuity.BackColor = System.Drawing.Color.White
        Me.btnCalculators_PaymentAnnuity.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_PaymentAnnuity.Image = CType(resources.GetObject("btnCalculators_PaymentAnnuity.Image"), System.Drawing.Image)
        Me.btnCalculators_PaymentAnnuity.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_PaymentAnnuity.Location = New System.Drawing.Point(14, 117)
        Me.btnCalculators_PaymentAnnuity.Name = "btnCalculators_PaymentAnnuity"
        Me.btnCalculators_PaymentAnnuity.Size = New System.Drawing.Size(222, 30)
        Me.btnCalculators_PaymentAnnuity.TabIndex = 130
        Me.btnCalculators_PaymentAnnuity.TabStop = False
        Me.btnCalculators_PaymentAnnuity.Text = "Annuity - payment"
        Me.btnCalculators_PaymentAnnuity.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCalculators_PaymentAnnuity.UseVisualStyleBackColor = False
        '
        'btnCalculators_GrowingAnnuity
        '
        Me.btnCalculators_GrowingAnnuity.BackColor = System.Drawing.Color.White
        Me.btnCalculators_GrowingAnnuity.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_GrowingAnnuity.Image = CType(resources.GetObject("btnCalculators_GrowingAnnuity.Image"), System.Drawing.Image)
        Me.btnCalculators_GrowingAnnuity.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_GrowingAnnuity.Location = New System.Drawing.Point(14, 87)
        Me.btnCalculators_GrowingAnnuity.Name = "btnCalculators_GrowingAnnuity"
        Me.btnCalculators_GrowingAnnuity.Size = New System.Drawing.Size(222, 30)
        Me.btnCalculators_GrowingAnnuity.TabIndex = 129
        Me.btnCalculators_GrowingAnnuity.TabStop = False
        Me.btnCalculators_GrowingAnnuity.Text = "Annuity - growing"
        Me.btnCalculators_GrowingAnnuity.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCalculators_GrowingAnnuity.UseVisualStyleBackColor = False
        '
        'btnCalculators_AnnuityOrdinaryDue
        '
        Me.btnCalculators_AnnuityOrdinaryDue.BackColor = System.Drawing.Color.White
        Me.btnCalculators_AnnuityOrdinaryDue.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_AnnuityOrdinaryDue.Image = CType(resources.GetObject("btnCalculators_AnnuityOrdinaryDue.Image"), System.Drawing.Image)
        Me.btnCalculators_AnnuityOrdinaryDue.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_AnnuityOrdinaryDue.Location = New System.Drawing.Point(14, 57)
        Me.btnCalculators_AnnuityOrdinaryDue.Name = "btnCalculators_AnnuityOrdinaryDue"
        Me.btnCalculators_AnnuityOrdinaryDue.Size = New System.Drawing.Size(222, 30)
        Me.btnCalculators_AnnuityOrdinaryDue.TabIndex = 128
        Me.btnCalculators_AnnuityOrdinaryDue.TabStop = False
        Me.btnCalculators_AnnuityOrdinaryDue.Text = "Annuity - ordinary/due"
        Me.btnCalculators_AnnuityOrdinaryDue.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCalculators_AnnuityOrdinaryDue.UseVisualStyleBackColor = False
        '
        'btnCalculators_AnnualPercentYield
        '
        Me.btnCalculators_AnnualPercentYield.BackColor = System.Drawing.Color.White
        Me.btnCalculators_AnnualPercentYield.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_AnnualPercentYield.Image = CType(resources.GetObject("btnCalculators_AnnualPercentYield.Image"), System.Drawing.Image)
        Me.btnCalculators_AnnualPercentYield.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_AnnualPercentYield.Location = New System.Drawing.Point(14, 27)
        Me.btnCalculators_AnnualPercentYield.Name = "btnCalculators_AnnualPercentYield"
        Me.btnCalculators_AnnualPercentYield.Size = New System.Drawing.Size(222, 30)
        Me.btnCalculators_AnnualPercentYield.TabIndex = 127
        Me.btnCalculators_AnnualPercentYield.TabStop = False
        Me.btnCalculators_AnnualPercentYield.Text = "Annual percentage yield"
        Me.btnCalculators_AnnualPercentYield.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCalculators_AnnualPercentYield.UseVisualStyleBackColor = False
        '
        'btnCalculators_Links
        '
        Me.btnCalculators_Links.BackColor = System.Drawing.Color.Transparent
        Me.btnCalculators_Links.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCalculators_Links.FlatAppearance.BorderSize = 0
        Me.btnCalculators_Links.FlatAppearance.MouseDownBackColor = System.Drawing.Color.MistyRose
        Me.btnCalculators_Links.FlatAppearance.MouseOverBackColor = System.Drawing.Color.MistyRose
        Me.btnCalculators_Links.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalculators_Links.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_Links.Image = CType(resources.GetObject("btnCalculators_Links.Image"), System.Drawing.Image)
        Me.btnCalculators_Links.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCalculators_Links.Location = New System.Drawing.Point(26, 345)
        Me.btnCalculators_Links.Name = "btnCalculators_Links"
        Me.btnCalculators_Links.Size = New System.Drawing.Size(76, 76)
        Me.btnCalculators_Links.TabIndex = 202
        Me.btnCalculators_Links.TabStop = False
        Me.btnCalculators_Links.Text = "Links"
        Me.btnCalculators_Links.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCalculators_Links.UseVisualStyleBackColor = False
        '
        'btnCalculators_Debt
        '
        Me.btnCalculators_Debt.BackColor = System.Drawing.Color.Transparent
        Me.btnCalculators_Debt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCalculators_Debt.FlatAppearance.BorderSize = 0
        Me.btnCalculators_Debt.FlatAppearance.MouseDownBackColor = System.Drawing.Color.MistyRose
        Me.btnCalculators_Debt.FlatAppearance.MouseOverBackColor = System.Drawing.Color.MistyRose
        Me.btnCalculators_Debt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalculators_Debt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_Debt.Image = CType(resources.GetObject("btnCalculators_Debt.Image"), System.Drawing.Image)
        Me.btnCalculators_Debt.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCalculators_Debt.Location = New System.Drawing.Point(26, 263)
        Me.btnCalculators_Debt.Name = "btnCalculators_Debt"
        Me.btnCalculators_Debt.Size = New System.Drawing.Size(76, 76)
        Me.btnCalculators_Debt.TabIndex = 201
        Me.btnCalculators_Debt.TabStop = False
        Me.btnCalculators_Debt.Text = "Debt"
        Me.btnCalculators_Debt.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCalculators_Debt.UseVisualStyleBackColor = False
        '
        'btnCalculators_Saving
        '
        Me.btnCalculators_Saving.BackColor = System.Drawing.Color.Transparent
        Me.btnCalculators_Saving.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCalculators_Saving.FlatAppearance.BorderSize = 0
        Me.btnCalculators_Saving.FlatAppearance.MouseDownBackColor = System.Drawing.Color.MistyRose
        Me.btnCalculators_Saving.FlatAppearance.MouseOverBackColor = System.Drawing.Color.MistyRose
        Me.btnCalculators_Saving.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalculators_Saving.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_Saving.Image = CType(resources.GetObject("btnCalculators_Saving.Image"), System.Drawing.Image)
        Me.btnCalculators_Saving.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCalculators_Saving.Location = New System.Drawing.Point(26, 181)
        Me.btnCalculators_Saving.Name = "btnCalculators_Saving"
        Me.btnCalculators_Saving.Size = New System.Drawing.Size(76, 76)
        Me.btnCalculators_Saving.TabIndex = 200
        Me.btnCalculators_Saving.TabStop = False
        Me.btnCalculators_Saving.Text = "Savings"
        Me.btnCalculators_Saving.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCalculators_Saving.UseVisualStyleBackColor = False
        '
        'btnCalculators_Income
        '
        Me.btnCalculators_Income.BackColor = System.Drawing.Color.Transparent
        Me.btnCalculators_Income.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCalculators_Income.Enabled = False
        Me.btnCalculators_Income.FlatAppearance.BorderSize = 0
        Me.btnCalculators_Income.FlatAppearance.MouseDownBackColor = System.Drawing.Color.MistyRose
        Me.btnCalculators_Income.FlatAppearance.MouseOverBackColor = System.Drawing.Color.MistyRose
        Me.btnCalculators_Income.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalculators_Income.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_Income.Image = CType(resources.GetObject("btnCalculators_Income.Image"), System.Drawing.Image)
        Me.btnCalculators_Income.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCalculators_Income.Location = New System.Drawing.Point(26, 99)
        Me.btnCalculators_Income.Name = "btnCalculators_Income"
        Me.btnCalculators_Income.Size = New System.Drawing.Size(76, 76)
        Me.btnCalculators_Income.TabIndex = 199
        Me.btnCalculators_Income.TabStop = False
        Me.btnCalculators_Income.Text = "Income"
        Me.btnCalculators_Income.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCalculators_Income.UseVisualStyleBackColor = False
        '
        'lblCalculators_BackToBudget
        '
        Me.lblCalculators_BackToBudget.AutoSize = True
        Me.lblCalculators_BackToBudget.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalculators_BackToBudget.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculators_BackToBudget.Location = New System.Drawing.Point(29, 5)
        Me.lblCalculators_BackToBudget.Name = "lblCalculators_BackToBudget"
        Me.lblCalculators_BackToBudget.Size = New System.Drawing.Size(96, 15)
        Me.lblCalculators_BackToBudget.TabIndex = 198
        Me.lblCalculators_BackToBudget.Text = "Cash Plan page"
        '
        'lblCalculators_Title
        '
        Me.lblCalculators_Title.AutoSize = True
        Me.lblCalculators_Title.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculators_Title.Location = New System.Drawing.Point(76, 29)
        Me.lblCalculators_Title.Name = "lblCalculators_Title"
        Me.lblCalculators_Title.Size = New System.Drawing.Size(151, 32)
        Me.lblCalculators_Title.TabIndex = 67
        Me.lblCalculators_Title.Text = "Calculators"
        '
        'grpCalculators_Income
        '
        Me.grpCalculators_Income.BackColor = System.Drawing.Color.Transparent
        Me.grpCalculators_Income.Controls.Add(Me.btnCalculators_NetHourlyRate)
        Me.grpCalculators_Income.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCalculators_Income.Location = New System.Drawing.Point(198, 100)
        Me.grpCalculators_Income.Name = "grpCalculators_Income"
        Me.grpCalculators_Income.Size = New System.Drawing.Size(248, 73)
        Me.grpCalculators_Income.TabIndex = 203
        Me.grpCalculators_Income.TabStop = False
        '
        'btnCalculators_NetHourlyRate
        '
        Me.btnCalculators_NetHourlyRate.BackColor = System.Drawing.Color.White
        Me.btnCalculators_NetHourlyRate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculators_NetHourlyRate.Image = CType(resources.GetObject("btnCalculators_NetHourlyRate.Image"), System.Drawing.Image)
        Me.btnCalculators_NetHourlyRate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculators_NetHourlyRate.Location = New System.Drawing.Point(14, 26)
        Me.btnCalculators_NetHourlyRate.Name = "btnCalculators_NetHourlyRate"
        Me.btnCalculators_NetHourlyRate.Size = New System.Drawing.Size(222, 30)
        Me.btnCalculators_NetHourlyRate.TabIndex = 97
        Me.btnCalculators_NetHourlyRate.TabStop = False
        Me.btnCalculators_NetHourlyRate.Text = "Net hourly rate"
        Me.btnCalculators_NetHourlyRate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCalculators_NetHourlyRate.UseVisualStyleBackColor = False
        '
        'pnlSupport
        '
        Me.pnlSupport.BackColor = System.Drawing.Color.RosyBrown
        Me.pnlSupport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSupport.Controls.Add(Me.btnHelp_MoreInfo)
        Me.pnlSupport.Controls.Add(Me.lblHelp_ClickForMenu)
        Me.pnlSupport.Controls.Add(Me.lblCashPlan)
        Me.pnlSupport.Controls.Add(Me.lblHelp_CashPlan_Spreadsheet_Groups)
        Me.pnlSupport.Controls.Add(Me.picHelp_Connect2)
        Me.pnlSupport.Controls.Add(Me.picHelp_Connect1)
        Me.pnlSupport.Controls.Add(Me.grpHelp_CashPlan)
        Me.pnlSupport.Controls.Add(Me.chkHelp_ShowHelp)
        Me.pnlSupport.Controls.Add(Me.btnHelp_Calculators)
        Me.pnlSupport.Controls.Add(Me.btnHelp_Calendar)
        Me.pnlSupport.Controls.Add(Me.btnHelp_Contacts)
        Me.pnlSupport.Controls.Add(Me.btnHelp_CashPlans)
        Me.pnlSupport.Controls.Add(Me.grpHelp_CashPlanItems)
        Me.pnlSupport.Controls.Add(Me.picHelp_Icon)
        Me.pnlSupport.Controls.Add(Me.lblSupport_BackToBudget)
        Me.pnlSupport.Controls.Add(Me.lblSupport_Title)
        Me.pnlSupport.Location = New System.Drawing.Point(851, 170)
        Me.pnlSupport.Name = "pnlSupport"
        Me.pnlSupport.Size = New System.Drawing.Size(154, 355)
        Me.pnlSupport.TabIndex = 44
        '
        'btnHelp_MoreInfo
        '
        Me.btnHelp_MoreInfo.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp_MoreInfo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp_MoreInfo.FlatAppearance.BorderSize = 0
        Me.btnHelp_MoreInfo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_MoreInfo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_MoreInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp_MoreInfo.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp_MoreInfo.Image = CType(resources.GetObject("btnHelp_MoreInfo.Image"), System.Drawing.Image)
        Me.btnHelp_MoreInfo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHelp_MoreInfo.Location = New System.Drawing.Point(880, 464)
        Me.btnHelp_MoreInfo.Name = "btnHelp_MoreInfo"
        Me.btnHelp_MoreInfo.Size = New System.Drawing.Size(105, 76)
        Me.btnHelp_MoreInfo.TabIndex = 241
        Me.btnHelp_MoreInfo.TabStop = False
        Me.btnHelp_MoreInfo.Text = "Learn more"
        Me.btnHelp_MoreInfo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHelp_MoreInfo.UseVisualStyleBackColor = False
        '
        'lblHelp_ClickForMenu
        '
        Me.lblHelp_ClickForMenu.AutoSize = True
        Me.lblHelp_ClickForMenu.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelp_ClickForMenu.Location = New System.Drawing.Point(184, 549)
        Me.lblHelp_ClickForMenu.Name = "lblHelp_ClickForMenu"
        Me.lblHelp_ClickForMenu.Size = New System.Drawing.Size(291, 19)
        Me.lblHelp_ClickForMenu.TabIndex = 240
        Me.lblHelp_ClickForMenu.Text = "Click on the Cash Plan button to get started"
        '
        'lblCashPlan
        '
        Me.lblCashPlan.AutoSize = True
        Me.lblCashPlan.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCashPlan.Location = New System.Drawing.Point(194, 87)
        Me.lblCashPlan.Name = "lblCashPlan"
        Me.lblCashPlan.Size = New System.Drawing.Size(73, 19)
        Me.lblCashPlan.TabIndex = 239
        Me.lblCashPlan.Text = "Cash Plan"
        '
        'lblHelp_CashPlan_Spreadsheet_Groups
        '
        Me.lblHelp_CashPlan_Spreadsheet_Groups.AutoSize = True
        Me.lblHelp_CashPlan_Spreadsheet_Groups.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelp_CashPlan_Spreadsheet_Groups.Location = New System.Drawing.Point(375, 87)
        Me.lblHelp_CashPlan_Spreadsheet_Groups.Name = "lblHelp_CashPlan_Spreadsheet_Groups"
        Me.lblHelp_CashPlan_Spreadsheet_Groups.Size = New System.Drawing.Size(157, 19)
        Me.lblHelp_CashPlan_Spreadsheet_Groups.TabIndex = 238
        Me.lblHelp_CashPlan_Spreadsheet_Groups.Text = "Cash Plan spreadsheet"
        '
        'picHelp_Connect2
        '
        Me.picHelp_Connect2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHelp_Connect2.Image = CType(resources.GetObject("picHelp_Connect2.Image"), System.Drawing.Image)
        Me.picHelp_Connect2.Location = New System.Drawing.Point(325, 309)
        Me.picHelp_Connect2.Name = "picHelp_Connect2"
        Me.picHelp_Connect2.Size = New System.Drawing.Size(61, 36)
        Me.picHelp_Connect2.TabIndex = 235
        Me.picHelp_Connect2.TabStop = False
        '
        'picHelp_Connect1
        '
        Me.picHelp_Connect1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHelp_Connect1.Image = CType(resources.GetObject("picHelp_Connect1.Image"), System.Drawing.Image)
        Me.picHelp_Connect1.Location = New System.Drawing.Point(145, 142)
        Me.picHelp_Connect1.Name = "picHelp_Connect1"
        Me.picHelp_Connect1.Size = New System.Drawing.Size(61, 36)
        Me.picHelp_Connect1.TabIndex = 234
        Me.picHelp_Connect1.TabStop = False
        '
        'grpHelp_CashPlan
        '
        Me.grpHelp_CashPlan.Controls.Add(Me.btnHelp_CashPlan_Spreadsheet)
        Me.grpHelp_CashPlan.Controls.Add(Me.btnHelp_DTIRatio)
        Me.grpHelp_CashPlan.Controls.Add(Me.btnHelp_NetWorth)
        Me.grpHelp_CashPlan.Controls.Add(Me.btnHelp_CashPlan)
        Me.grpHelp_CashPlan.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpHelp_CashPlan.Location = New System.Drawing.Point(188, 100)
        Me.grpHelp_CashPlan.Name = "grpHelp_CashPlan"
        Me.grpHelp_CashPlan.Size = New System.Drawing.Size(156, 440)
        Me.grpHelp_CashPlan.TabIndex = 233
        Me.grpHelp_CashPlan.TabStop = False
        '
        'btnHelp_CashPlan_Spreadsheet
        '
        Me.btnHelp_CashPlan_Spreadsheet.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp_CashPlan_Spreadsheet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp_CashPlan_Spreadsheet.FlatAppearance.BorderSize = 0
        Me.btnHelp_CashPlan_Spreadsheet.FlatAppearance.MouseDownBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_CashPlan_Spreadsheet.FlatAppearance.MouseOverBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_CashPlan_Spreadsheet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp_CashPlan_Spreadsheet.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp_CashPlan_Spreadsheet.Image = CType(resources.GetObject("btnHelp_CashPlan_Spreadsheet.Image"), System.Drawing.Image)
        Me.btnHelp_CashPlan_Spreadsheet.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHelp_CashPlan_Spreadsheet.Location = New System.Drawing.Point(25, 163)
        Me.btnHelp_CashPlan_Spreadsheet.Name = "btnHelp_CashPlan_Spreadsheet"
        Me.btnHelp_CashPlan_Spreadsheet.Size = New System.Drawing.Size(105, 95)
        Me.btnHelp_CashPlan_Spreadsheet.TabIndex = 221
        Me.btnHelp_CashPlan_Spreadsheet.TabStop = False
        Me.btnHelp_CashPlan_Spreadsheet.Text = "Cash Plan spreadsheet"
        Me.btnHelp_CashPlan_Spreadsheet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHelp_CashPlan_Spreadsheet.UseVisualStyleBackColor = False
        '
        'btnHelp_DTIRatio
        '
        Me.btnHelp_DTIRatio.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp_DTIRatio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp_DTIRatio.FlatAppearance.BorderSize = 0
        Me.btnHelp_DTIRatio.FlatAppearance.MouseDownBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_DTIRatio.FlatAppearance.MouseOverBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_DTIRatio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp_DTIRatio.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp_DTIRatio.Image = CType(resources.GetObject("btnHelp_DTIRatio.Image"), System.Drawing.Image)
        Me.btnHelp_DTIRatio.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHelp_DTIRatio.Location = New System.Drawing.Point(25, 264)
        Me.btnHelp_DTIRatio.Name = "btnHelp_DTIRatio"
        Me.btnHelp_DTIRatio.Size = New System.Drawing.Size(105, 76)
        Me.btnHelp_DTIRatio.TabIndex = 222
        Me.btnHelp_DTIRatio.TabStop = False
        Me.btnHelp_DTIRatio.Text = "DTI ratio"
        Me.btnHelp_DTIRatio.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHelp_DTIRatio.UseVisualStyleBackColor = False
        '
        'btnHelp_NetWorth
        '
        Me.btnHelp_NetWorth.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp_NetWorth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp_NetWorth.FlatAppearance.BorderSize = 0
        Me.btnHelp_NetWorth.FlatAppearance.MouseDownBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_NetWorth.FlatAppearance.MouseOverBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_NetWorth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp_NetWorth.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp_NetWorth.Image = CType(resources.GetObject("btnHelp_NetWorth.Image"), System.Drawing.Image)
        Me.btnHelp_NetWorth.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHelp_NetWorth.Location = New System.Drawing.Point(25, 346)
        Me.btnHelp_NetWorth.Name = "btnHelp_NetWorth"
        Me.btnHelp_NetWorth.Size = New System.Drawing.Size(105, 76)
        Me.btnHelp_NetWorth.TabIndex = 223
        Me.btnHelp_NetWorth.TabStop = False
        Me.btnHelp_NetWorth.Text = "Net worth"
        Me.btnHelp_NetWorth.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHelp_NetWorth.UseVisualStyleBackColor = False
        '
        'btnHelp_CashPlan
        '
        Me.btnHelp_CashPlan.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp_CashPlan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp_CashPlan.FlatAppearance.BorderSize = 0
        Me.btnHelp_CashPlan.FlatAppearance.MouseDownBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_CashPlan.FlatAppearance.MouseOverBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_CashPlan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp_CashPlan.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp_CashPlan.Image = CType(resources.GetObject("btnHelp_CashPlan.Image"), System.Drawing.Image)
        Me.btnHelp_CashPlan.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHelp_CashPlan.Location = New System.Drawing.Point(25, 29)
        Me.btnHelp_CashPlan.Name = "btnHelp_CashPlan"
        Me.btnHelp_CashPlan.Size = New System.Drawing.Size(105, 81)
        Me.btnHelp_CashPlan.TabIndex = 228
        Me.btnHelp_CashPlan.TabStop = False
        Me.btnHelp_CashPlan.Text = "Cash Plan"
        Me.btnHelp_CashPlan.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHelp_CashPlan.UseVisualStyleBackColor = False
        '
        'chkHelp_ShowHelp
        '
        Me.chkHelp_ShowHelp.AutoSize = True
        Me.chkHelp_ShowHelp.Checked = True
        Me.chkHelp_ShowHelp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHelp_ShowHelp.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHelp_ShowHelp.Location = New System.Drawing.Point(635, 548)
        Me.chkHelp_ShowHelp.Name = "chkHelp_ShowHelp"
        Me.chkHelp_ShowHelp.Size = New System.Drawing.Size(199, 23)
        Me.chkHelp_ShowHelp.TabIndex = 230
        Me.chkHelp_ShowHelp.TabStop = False
        Me.chkHelp_ShowHelp.Text = "Show Help page at startup"
        Me.chkHelp_ShowHelp.UseVisualStyleBackColor = True
        '
        'btnHelp_Calculators
        '
        Me.btnHelp_Calculators.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp_Calculators.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp_Calculators.FlatAppearance.BorderSize = 0
        Me.btnHelp_Calculators.FlatAppearance.MouseDownBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_Calculators.FlatAppearance.MouseOverBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_Calculators.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp_Calculators.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp_Calculators.Image = CType(resources.GetObject("btnHelp_Calculators.Image"), System.Drawing.Image)
        Me.btnHelp_Calculators.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHelp_Calculators.Location = New System.Drawing.Point(880, 276)
        Me.btnHelp_Calculators.Name = "btnHelp_Calculators"
        Me.btnHelp_Calculators.Size = New System.Drawing.Size(105, 76)
        Me.btnHelp_Calculators.TabIndex = 228
        Me.btnHelp_Calculators.TabStop = False
        Me.btnHelp_Calculators.Text = "Calculators"
        Me.btnHelp_Calculators.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHelp_Calculators.UseVisualStyleBackColor = False
        '
        'btnHelp_Calendar
        '
        Me.btnHelp_Calendar.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp_Calendar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp_Calendar.FlatAppearance.BorderSize = 0
        Me.btnHelp_Calendar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_Calendar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_Calendar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp_Calendar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp_Calendar.Image = CType(resources.GetObject("btnHelp_Calendar.Image"), System.Drawing.Image)
        Me.btnHelp_Calendar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHelp_Calendar.Location = New System.Drawing.Point(880, 194)
        Me.btnHelp_Calendar.Name = "btnHelp_Calendar"
        Me.btnHelp_Calendar.Size = New System.Drawing.Size(105, 76)
        Me.btnHelp_Calendar.TabIndex = 227
        Me.btnHelp_Calendar.TabStop = False
        Me.btnHelp_Calendar.Text = "Calendar"
        Me.btnHelp_Calendar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHelp_Calendar.UseVisualStyleBackColor = False
        '
        'btnHelp_Contacts
        '
        Me.btnHelp_Contacts.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp_Contacts.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp_Contacts.FlatAppearance.BorderSize = 0
        Me.btnHelp_Contacts.FlatAppearance.MouseDownBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_Contacts.FlatAppearance.MouseOverBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_Contacts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp_Contacts.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp_Contacts.Image = CType(resources.GetObject("btnHelp_Contacts.Image"), System.Drawing.Image)
        Me.btnHelp_Contacts.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHelp_Contacts.Location = New System.Drawing.Point(880, 112)
        Me.btnHelp_Contacts.Name = "btnHelp_Contacts"
        Me.btnHelp_Contacts.Size = New System.Drawing.Size(105, 76)
        Me.btnHelp_Contacts.TabIndex = 226
        Me.btnHelp_Contacts.TabStop = False
        Me.btnHelp_Contacts.Text = "Contacts"
        Me.btnHelp_Contacts.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHelp_Contacts.UseVisualStyleBackColor = False
        '
        'btnHelp_CashPlans
        '
        Me.btnHelp_CashPlans.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp_CashPlans.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp_CashPlans.FlatAppearance.BorderSize = 0
        Me.btnHelp_CashPlans.FlatAppearance.MouseDownBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_CashPlans.FlatAppearance.MouseOverBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_CashPlans.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp_CashPlans.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp_CashPlans.Image = CType(resources.GetObject("btnHelp_CashPlans.Image"), System.Drawing.Image)
        Me.btnHelp_CashPlans.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHelp_CashPlans.Location = New System.Drawing.Point(44, 129)
        Me.btnHelp_CashPlans.Name = "btnHelp_CashPlans"
        Me.btnHelp_CashPlans.Size = New System.Drawing.Size(95, 81)
        Me.btnHelp_CashPlans.TabIndex = 225
        Me.btnHelp_CashPlans.TabStop = False
        Me.btnHelp_CashPlans.Text = "Cash Plans"
        Me.btnHelp_CashPlans.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHelp_CashPlans.UseVisualStyleBackColor = False
        '
        'grpHelp_CashPlanItems
        '
        Me.grpHelp_CashPlanItems.Controls.Add(Me.picHelp_RightArrow6)
        Me.grpHelp_CashPlanItems.Controls.Add(Me.picHelp_RightArrow5)
        Me.grpHelp_CashPlanItems.Controls.Add(Me.picHelp_RightArrow2)
        Me.grpHelp_CashPlanItems.Controls.Add(Me.picHelp_RightArrow3)
        Me.grpHelp_CashPlanItems.Controls.Add(Me.picHelp_RightArrow4)
        Me.grpHelp_CashPlanItems.Controls.Add(Me.picHelp_RightArrow1)
        Me.grpHelp_CashPlanItems.Controls.Add(Me.btnHelp_Savings)
        Me.grpHelp_CashPlanItems.Controls.Add(Me.btnHelp_SinkingFunds)
        Me.grpHelp_CashPlanItems.Controls.Add(Me.btnHelp_Spending)
        Me.grpHelp_CashPlanItems.Controls.Add(Me.btnHelp_Bills)
        Me.grpHelp_CashPlanItems.Controls.Add(Me.btnHelp_CreditCards)
        Me.grpHelp_CashPlanItems.Controls.Add(Me.btnHelp_CheckingAccount)
        Me.grpHelp_CashPlanItems.Controls.Add(Me.btnHelp_Income)
        Me.grpHelp_CashPlanItems.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpHelp_CashPlanItems.Location = New System.Drawing.Point(369, 100)
        Me.grpHelp_CashPlanItems.Name = "grpHelp_CashPlanItems"
        Me.grpHelp_CashPlanItems.Size = New System.Drawing.Size(464, 440)
        Me.grpHelp_CashPlanItems.TabIndex = 212
        Me.grpHelp_CashPlanItems.TabStop = False
        '
        'picHelp_RightArrow6
        '
        Me.picHelp_RightArrow6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHelp_RightArrow6.Image = CType(resources.GetObject("picHelp_RightArrow6.Image"), System.Drawing.Image)
        Me.picHelp_RightArrow6.Location = New System.Drawing.Point(269, 372)
        Me.picHelp_RightArrow6.Name = "picHelp_RightArrow6"
        Me.picHelp_RightArrow6.Size = New System.Drawing.Size(67, 32)
        Me.picHelp_RightArrow6.TabIndex = 227
        Me.picHelp_RightArrow6.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picHelp_RightArrow6, "Set asides (money stays in checking account)")
        '
        'picHelp_RightArrow5
        '
        Me.picHelp_RightArrow5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHelp_RightArrow5.Image = CType(resources.GetObject("picHelp_RightArrow5.Image"), System.Drawing.Image)
        Me.picHelp_RightArrow5.Location = New System.Drawing.Point(269, 290)
        Me.picHelp_RightArrow5.Name = "picHelp_RightArrow5"
        Me.picHelp_RightArrow5.Size = New System.Drawing.Size(67, 32)
        Me.picHelp_RightArrow5.TabIndex = 226
        Me.picHelp_RightArrow5.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picHelp_RightArrow5, "Set asides (money stays in checking account)")
        '
        'picHelp_RightArrow2
        '
        Me.picHelp_RightArrow2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHelp_RightArrow2.Image = CType(resources.GetObject("picHelp_RightArrow2.Image"), System.Drawing.Image)
        Me.picHelp_RightArrow2.Location = New System.Drawing.Point(277, 45)
        Me.picHelp_RightArrow2.Name = "picHelp_RightArrow2"
        Me.picHelp_RightArrow2.Size = New System.Drawing.Size(59, 32)
        Me.picHelp_RightArrow2.TabIndex = 225
        Me.picHelp_RightArrow2.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picHelp_RightArrow2, "Using cash")
        '
        'picHelp_RightArrow3
        '
        Me.picHelp_RightArrow3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHelp_RightArrow3.Image = CType(resources.GetObject("picHelp_RightArrow3.Image"), System.Drawing.Image)
        Me.picHelp_RightArrow3.Location = New System.Drawing.Point(277, 127)
        Me.picHelp_RightArrow3.Name = "picHelp_RightArrow3"
        Me.picHelp_RightArrow3.Size = New System.Drawing.Size(59, 32)
        Me.picHelp_RightArrow3.TabIndex = 224
        Me.picHelp_RightArrow3.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picHelp_RightArrow3, "Paying bills")
        '
        'picHelp_RightArrow4
        '
        Me.picHelp_RightArrow4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHelp_RightArrow4.Image = CType(resources.GetObject("picHelp_RightArrow4.Image"), System.Drawing.Image)
        Me.picHelp_RightArrow4.Location = New System.Drawing.Point(277, 206)
        Me.picHelp_RightArrow4.Name = "picHelp_RightArrow4"
        Me.picHelp_RightArrow4.Size = New System.Drawing.Size(59, 32)
        Me.picHelp_RightArrow4.TabIndex = 220
        Me.picHelp_RightArrow4.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picHelp_RightArrow4, "Using credit cards")
        '
        'picHelp_RightArrow1
        '
        Me.picHelp_RightArrow1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHelp_RightArrow1.Image = CType(resources.GetObject("picHelp_RightArrow1.Image"), System.Drawing.Image)
        Me.picHelp_RightArrow1.Location = New System.Drawing.Point(116, 209)
        Me.picHelp_RightArrow1.Name = "picHelp_RightArrow1"
        Me.picHelp_RightArrow1.Size = New System.Drawing.Size(59, 32)
        Me.picHelp_RightArrow1.TabIndex = 219
        Me.picHelp_RightArrow1.TabStop = False
        Me.tlpTooltip.SetToolTip(Me.picHelp_RightArrow1, "Deposits")
        '
        'btnHelp_Savings
        '
        Me.btnHelp_Savings.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp_Savings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp_Savings.FlatAppearance.BorderSize = 0
        Me.btnHelp_Savings.FlatAppearance.MouseDownBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_Savings.FlatAppearance.MouseOverBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_Savings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp_Savings.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp_Savings.Image = CType(resources.GetObject("btnHelp_Savings.Image"), System.Drawing.Image)
        Me.btnHelp_Savings.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHelp_Savings.Location = New System.Drawing.Point(339, 351)
        Me.btnHelp_Savings.Name = "btnHelp_Savings"
        Me.btnHelp_Savings.Size = New System.Drawing.Size(119, 77)
        Me.btnHelp_Savings.TabIndex = 218
        Me.btnHelp_Savings.TabStop = False
        Me.btnHelp_Savings.Text = "Savings"
        Me.btnHelp_Savings.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHelp_Savings.UseVisualStyleBackColor = False
        '
        'btnHelp_SinkingFunds
        '
        Me.btnHelp_SinkingFunds.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp_SinkingFunds.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp_SinkingFunds.FlatAppearance.BorderSize = 0
        Me.btnHelp_SinkingFunds.FlatAppearance.MouseDownBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_SinkingFunds.FlatAppearance.MouseOverBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_SinkingFunds.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp_SinkingFunds.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp_SinkingFunds.Image = CType(resources.GetObject("btnHelp_SinkingFunds.Image"), System.Drawing.Image)
        Me.btnHelp_SinkingFunds.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHelp_SinkingFunds.Location = New System.Drawing.Point(339, 269)
        Me.btnHelp_SinkingFunds.Name = "btnHelp_SinkingFunds"
        Me.btnHelp_SinkingFunds.Size = New System.Drawing.Size(119, 76)
        Me.btnHelp_SinkingFunds.TabIndex = 217
        Me.btnHelp_SinkingFunds.TabStop = False
        Me.btnHelp_SinkingFunds.Text = "Sinking funds"
        Me.btnHelp_SinkingFunds.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHelp_SinkingFunds.UseVisualStyleBackColor = False
        '
        'btnHelp_Spending
        '
        Me.btnHelp_Spending.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp_Spending.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp_Spending.FlatAppearance.BorderSize = 0
        Me.btnHelp_Spending.FlatAppearance.MouseDownBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_Spending.FlatAppearance.MouseOverBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_Spending.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp_Spending.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp_Spending.Image = CType(resources.GetObject("btnHelp_Spending.Image"), System.Drawing.Image)
        Me.btnHelp_Spending.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHelp_Spending.Location = New System.Drawing.Point(339, 23)
        Me.btnHelp_Spending.Name = "btnHelp_Spending"
        Me.btnHelp_Spending.Size = New System.Drawing.Size(119, 76)
        Me.btnHelp_Spending.TabIndex = 216
        Me.btnHelp_Spending.TabStop = False
        Me.btnHelp_Spending.Text = "Spending"
        Me.btnHelp_Spending.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHelp_Spending.UseVisualStyleBackColor = False
        '
        'btnHelp_Bills
        '
        Me.btnHelp_Bills.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp_Bills.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp_Bills.FlatAppearance.BorderSize = 0
        Me.btnHelp_Bills.FlatAppearance.MouseDownBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_Bills.FlatAppearance.MouseOverBackColor = System.Drawing.Color.MistyRose
        Me.btnHelp_Bills.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp_Bills.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp_Bills.Image = CType(resources.GetObject("btnHelp_Bills.Image"), System.Drawing.Image)
        Me.btnHelp_Bills.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnHelp_Bills.Location = New System.Drawing.Point(339, 105)
        Me.btnHelp_Bills.Name = "btnHelp_Bills"
        Me.btnHelp_Bills.Size = New System.Drawing.Size(119, 76)
        Me.btnHelp_Bills.TabIndex = 215
        Me.btnHelp_Bills.TabStop = False
        Me.btnHelp_Bills.Text = "Bills"
        Me.btnHelp_Bills.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHelp_Bills.UseVisualStyleBackColor = False
        '
        'btnHelp_CreditCards
        '
        Me.btnHelp_CreditCards.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp_CreditCards.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp_CreditCards.FlatAppearance.BorderSize = 0
    End Sub
End Class
