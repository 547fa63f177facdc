' A read-only dialog that lists the next twelve projection periods of dated amounts for one income
' or bill, found by Key. The caller must set Key and TypeOfPreview before the form loads, because
' Load picks DisplayIncome or DisplayBill from them. DisplayBill builds scheduled payments,
' applies amount changes, appends unscheduled payments, then drops those already processed in the
' current period before filling the list. DisplayIncome chains the projection, adjustment and
' removal classes and lists each income that falls inside a projection interval.
Imports System.Windows.Forms
Public Class F_Preview
    Private meTypeOfPreview As PreviewType
    Private mtKey As String

    Public Enum PreviewType As Integer
        Income = 0
        Bill = 1
        SinkingFunds = 2
        Savings = 3
    End Enum


    Private Sub F_Preview_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub F_Preview_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' Only Income and Bill are handled; for SinkingFunds or Savings the title and list are
        ' left as designed.
        Select Case meTypeOfPreview
            Case PreviewType.Income
                ' The type name is prefixed to the designer title rather than replacing it.
                Me.Text = "Income" & Me.Text
                DisplayIncome()
            Case PreviewType.Bill
                Me.Text = "Bill" & Me.Text
                DisplayBill()
        End Select

    End Sub
    Private Sub btnCalendar_Click(sender As System.Object, e As System.EventArgs) Handles btnCalendar.Click
        Dim Forms As New C_FormMethods
        Forms.OpenReferenceCalendar(Me)
        ' Focus is moved to the label once the calendar call returns.
        lblName.Focus()
    End Sub
    Public WriteOnly Property Key() As String
        Set(value As String)
            mtKey = value
        End Set
    End Property
    Public WriteOnly Property TypeOfPreview() As PreviewType
        Set(value As PreviewType)
            meTypeOfPreview = value
        End Set
    End Property

    Private Sub DisplayBill()
        Dim oBills As C_Bills = New C_Bills(M_Members.gtApp_Bills_Path)
        Dim oBill As C_Bill = oBills.ItemByKey(mtKey)

        lblName.Text = oBill.GetNameWithStatus

        ' Both display methods use twelve projection periods.
        Dim oProjectionDates As C_Projection_Dates = New C_Calculate_Projection_Dates(12).ProjectionDates

        Dim oProjectPayments As C_Projection_Payments
        Dim oGetProjectionPayments As C_Get_Projection_Payments = _
            New C_Get_Projection_Payments(oBill, oProjectionDates, False)

        oProjectPayments = oGetProjectionPayments.ProjectionPayments

        ' Adjustments are applied only when there is at least one projected payment and the bill
        ' has recorded amount changes.
        If oProjectPayments.Count > 0 AndAlso oBill.AmountChangeCount > 0 Then
            Dim oAdjust As C_Apply_Bill_Adjustments = _
                New C_Apply_Bill_Adjustments(oBill, oProjectPayments, oProjectionDates)
            oProjectPayments = oAdjust.ProjectionPayments
        End If

        'GET UNSCHEDULED PAYMNTS
        If Not oBill.TypeOfPattern = PatternType.Unpredictable AndAlso _
        Not oBill.TypeOfPattern = PatternType.None AndAlso _
        oBill.UnscheduledPayments.Count > 0 Then
            ' A temporary bill with an Unpredictable pattern and a blank pattern object is built
            ' so that C_Get_Projection_Payments projects only the unscheduled payments. Its
            ' results are then appended to the scheduled list.
            Dim oTempBill As New C_Bill
            oTempBill.TypeOfPattern = PatternType.Unpredictable
            oTempBill.Pattern = New C_BlankPattern

            'CREATE UNPREDICTABLE BILL TO TAKE ADVANTAGE OF THE EXISTNG APPLY ADJUSTMENTS FUNCTION
            For Each uPayment As C_Unscheduled_Payment In oBill.UnscheduledPayments
                oTempBill.AddUnscheduledPayment(uPayment)
            Next
            oGetProjectionPayments = _
                New C_Get_Projection_Payments(oTempBill, oProjectionDates, False)
            If oGetProjectionPayments.ProjectionPayments.Items.Count > 0 Then
                For Each uPayment As C_Projection_Payment In oGetProjectionPayments.ProjectionPayments.Items
                    oProjectPayments.Items.Add(uPayment)
                Next
            End If
            oTempBill = Nothing
        End If

        Dim oPath As New C_BuildPaths

        'GET PAYMENTS PROCESSED IN THE CURRENT HISTORICAL PROJECTION PERIOD
        Dim oPayments As New C_Payments(oPath.BuildPaymentsPath(oProjectionDates.Item(1, False).ToShortDateString))
        Dim lmProjectedAmount As Decimal = 0
        Dim ltDueSortDate As String = String.Empty
        Dim oPaymentsProcessed As List(Of C_Payment) = _
                oPayments.ItemsByObjectKey(oBill.Key)

        ' The loop runs backward so that removing an item does not shift the indexes still to be
        ' visited.
        For lnCtr As Integer = oProjectPayments.Count - 1 To 0 Step -1
            Dim oPayment As C_Projection_Payment = oProjectPayments.Items(lnCtr)
            lmProjectedAmount = oPayment.PaymentAmount
            ltDueSortDate = oPayment.PaymentSortDate
            ' A projection is dropped when a processed payment for this bill has the same
            ' projected amount and the same due sort date.
            If oPaymentsProcessed.Exists(Function(x As C_Payment) x.ProjectedAmount = lmProjectedAmount AndAlso x.DueDateSortDate = ltDueSortDate) Then
                'search for matching duedatesortdate for stricter match
                If oPaymentsProcessed.Exists(Function(y As C_Payment) y.DueDateSortDate = ltDueSortDate) Then
                    'remove payment from display collection
                    oProjectPayments.Remove(oPayment)
                End If
            End If
        Next

        lvwPreview.BeginUpdate()
        lvwPreview.Items.Clear()

        Dim oDateProperties As New C_DateProperties
        Dim oStringMethods As New C_StringMethods
        Dim oItem As ListViewItem
        For Each oPayment As C_Projection_Payment In oProjectPayments.Items

            ' Zero or negative amounts stay in the collection but are never shown.
            If oPayment.PaymentAmount > 0 Then
                oItem = New ListViewItem
                With oItem
                    ' The first column holds the sort date string as a key, and the visible date,
                    ' weekday and amount follow it.
                    .SubItems(0).Text = oPayment.PaymentSortDate
                    .SubItems.Add(oPayment.PaymentDate.ToShortDateString)
                    ' DayOfWeek is zero-based with Sunday as 0, so adding 1 gives 1 to 7; for
                    ' example, Saturday (6) is passed as 7.
                    .SubItems.Add(oDateProperties.WeekdayName(oPayment.PaymentDate.DayOfWeek + 1))
                    .SubItems.Add(oStringMethods.MoneyFormat(oPayment.PaymentAmount, False, 2, False))
                    lvwPreview.Items.Add(oItem)
                End With
            End If

        Next

        lvwPreview.EndUpdate()

    End Sub
    Private Sub DisplayIncome()
        Dim oIncomes As New C_Incomes(M_Members.gtApp_Incomes_Path)
        Dim oIncome As C_Income = oIncomes.ItemByKey(mtKey)

        lblName.Text = oIncome.GetNameWithStatus

        Dim oProjectionDates As C_Projection_Dates = New C_Calculate_Projection_Dates(12).ProjectionDates

        Dim oGetProjectionIncomes As C_Get_Projection_Incomes = _
            New C_Get_Projection_Incomes(oIncome, oProjectionDates, False)

        Dim oApplyIncomeAdjustments As C_Apply_Income_Adjustments = _
            New C_Apply_Income_Adjustments(oIncome, oGetProjectionIncomes.ProjectionIncomes, oProjectionDates)

        ' The adjusted incomes are filtered through C_Remove_Income_On_Or_Before_Today using the
        ' projection's IncomeEndDate before display.
        Dim oProjIncomes As C_Projection_Incomes = _
        New C_Remove_Income_On_Or_Before_Today(oApplyIncomeAdjustments.ProjectionIncomes, _
                                               oProjectionDates.IncomeEndDate).ProjectionIncomes


        lvwPreview.BeginUpdate()
        lvwPreview.Items.Clear()

        Dim oItem As ListViewItem
        Dim lsAmount As New C_StringMethods
        For Each oIncomeItem As C_Projection_Income In oProjIncomes.Items

            ' Each consecutive pair of projection sort dates forms an interval that excludes its
            ' start and includes its end, and the dates are compared as strings. An income appears
            ' once for each interval that holds it, and receipts outside the first-to-last range
            ' are not listed.
            For lnCtr As Integer = 0 To oProjectionDates.UBound - 1

                If oIncomeItem.ReceiptAmount > 0 AndAlso _
                oIncomeItem.ReceiptSortDate > oProjectionDates.SortDateString(lnCtr) AndAlso _
                oIncomeItem.ReceiptSortDate <= oProjectionDates.SortDateString(lnCtr + 1) Then
                    oItem = New ListViewItem
                    With oItem
                        ' The key column is left blank for incomes, and the weekday uses the enum
                        ' name rather than C_DateProperties.
                        .SubItems(0).Text = ""
                        .SubItems.Add(oIncomeItem.ReceiptDate.ToShortDateString)
                        .SubItems.Add(oIncomeItem.ReceiptDate.DayOfWeek.ToString)

                        .SubItems.Add(lsAmount.MoneyFormat(oIncomeItem.ReceiptAmount, False, 2, False))
                        lvwPreview.Items.Add(oItem)
                    End With
                End If
            Next

        Next

        lvwPreview.EndUpdate()
    End Sub

End Class
