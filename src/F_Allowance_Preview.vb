Option Explicit On
Option Infer Off
Option Strict On

Partial Public Class F_Allowance_Preview
  Private Sub F_AllowancePreview_KeyDown(ByVal sender As Object, _
                                         ByVal e As KeyEventArgs) _
          Handles Me.KeyDown

    '-----------------------------------------------------------------------------
    ' Process: Close on escape.
    '
    ' Parameters: sender
    '             e - Event arguments.  Holds the KeyCode pressed.
    '
    ' Returns: Nothing.
    '-----------------------------------------------------------------------------

    If e.KeyCode = Keys.Escape Then Me.Close()

  End Sub 'F_AllowancePreview_KeyDown
  Private Sub F_AllowancePreview_Load(ByVal sender As Object, _
                                      ByVal e As EventArgs) _
      Handles MyBase.Load

    '-----------------------------------------------------------------------------
    ' Process: Initialize the form and load the data.
    '
    ' Parameters: sender
    '             e - Event arguments.
    '
    ' Returns: Nothing.
    '-----------------------------------------------------------------------------

    Me.Text = gtSpendingMoneyName + " Preview"

    Dim ocDateProperties As New C_DateProperties

    Me.lvwAllowance_Future.BeginUpdate()
    Me.lvwAllowance_Future.Items.Clear()

    ' Add the set asides for each projection date that has a column total.

    Dim ocGSMProjections As New C_Get_Projection_Spending_Money(12)
    Dim oacColumnTotals() As Decimal = ocGSMProjections.ColumnTotals
    Dim ocProjectionDate As C_Projection_Dates = ocGSMProjections.ProjectionDates
    Dim ocFutureGets As C_Projection_Payments = ocGSMProjections.FutureGets

    Dim ocDateMethods As New C_DateMethods
    Dim ocListViewItem   As System.Windows.Forms.ListViewItem
    Dim oiIndex As Integer
    Dim ocDate As New C_Date
    Dim obDateFound As Boolean = False
    Dim ocStringMethods As New C_StringMethods

    ' Column total oiIndex belongs to projection date oiIndex + 1, so every date lookup below adds
    ' one.
    For oiIndex = 0 To ocProjectionDate.UBound - 3 Step 1
      If oacColumnTotals(oiIndex) > 0 Then
        If obDateFound = False Then
          obDateFound = True
          ' The first date with a positive total becomes the cutoff for the gets loop.
          ocDate.BaseDate = ocProjectionDate.Item(oiIndex + 1, False)
        End If

        ocListViewItem = New ListViewItem()
        With ocListViewItem
          ' The hidden zero-width first column is the ListView's ascending sort key, so the date
          ' key plus "0" puts a set aside ahead of a get ("1") on the same date.
          .SubItems(0).Text = _
               ocDateMethods(ocProjectionDate.Item(oiIndex + 1, False)) + "0"  'This value 0 is used by dolist to tell it's a setaside.
          .SubItems.Add(ocProjectionDate.Item(oiIndex + 1, False).ToShortDateString)
          ' DayOfWeek is 0 for Sunday, so adding one gives 1 to 7.
          .SubItems.Add(ocDateProperties.WeekdayName(CInt(ocProjectionDate.Item(oiIndex + 1, False).DayOfWeek) + 1))
          .SubItems.Add(ocStringMethods.MoneyFormat(oacColumnTotals(oiIndex), False, 2, False))
          ' A blank Gets cell keeps each row at five columns.
          .SubItems.Add(" ")
        End With
        Me.lvwAllowance_Future.Items.Add(ocListViewItem)
      End If
    Next oiIndex

    ' Add the spending money gets that fall on or after the first set aside date.
    Dim ocGSMProjectionGet As C_Projection_Payment

    For Each ocGSMProjectionGet In ocFutureGets.Items
      If ocGSMProjectionGet.PaymentAmount > 0 Then
        ' If no total was positive, no gets are listed. Dates compare as strings, so this holds
        ' only if sort-date strings order chronologically.
        If obDateFound = True AndAlso ocGSMProjectionGet.PaymentSortDate >= ocDate.SortDateString Then
          ocListViewItem = New ListViewItem()
          With ocListViewItem
            .SubItems(0).Text = ocGSMProjectionGet.PaymentSortDate + "1"   'This value 1 is used by dolist to tell it's a spending money get.
            .SubItems.Add(ocGSMProjectionGet.PaymentDate.ToShortDateString)
            .SubItems.Add(ocDateProperties.WeekdayName(CInt(ocGSMProjectionGet.PaymentDate.DayOfWeek) + 1))
            .SubItems.Add(" ")
            .SubItems.Add(ocStringMethods.MoneyFormat(ocGSMProjectionGet.PaymentAmount, False, 2, False))
          End With
          Me.lvwAllowance_Future.Items.Add(ocListViewItem)
        End If
      End If
    Next ocGSMProjectionGet

    ' Pairs with BeginUpdate; without it the list stays frozen.
    Me.lvwAllowance_Future.EndUpdate()

  End Sub 'F_AllowancePreview_Load
End Class
