Option Strict On

''' <summary>
''' Class that holds the number of months, weeks, and days.
''' </summary>
Public Class C_DateSpan

    'Set up
    Private mi1sts, mi15ths, miWeeks, miDays, miWorkdays As Integer
    Private mtError As String
    Public Sub New()
        mi1sts = 0
        mi15ths = 0
        miWeeks = 0
        miDays = 0
        miWorkdays = 0
        mtError = String.Empty

    End Sub

    'Properties
    Public Property Days() As Integer
        Get
            Return miDays
        End Get
        Set(value As Integer)
            miDays = value
        End Set
    End Property

    Public Property SpanError As String
        Get
            Return mtError
        End Get
        Set(value As String)
            mtError = value
        End Set
    End Property
    Public Property Number15ths() As Integer
        '...number of 15th's between two dates.
        Get
            Return mi15ths
        End Get
        Set(value As Integer)
            mi15ths = value
        End Set
    End Property
    Public Property Number1sts() As Integer
        '...number of 1st's between two dates
        Get
            Return mi1sts
        End Get
        Set(value As Integer)
            mi1sts = value
        End Set
    End Property
    Public ReadOnly Property Number1stsAnd15ths() As Integer
        Get
            Return mi1sts + mi15ths
        End Get
    End Property
    Public ReadOnly Property TotalDays() As Integer
        Get
            ' Workdays and the 1st/15th counts are not part of this total. For example, 2 weeks
            ' and 3 days gives 17.
            Return (miWeeks * 7) + miDays
        End Get
    End Property
    Public Property Weeks() As Integer
        Get
            Return miWeeks
        End Get
        Set(value As Integer)
            miWeeks = value
        End Set
    End Property

    Public Property Workdays() As Integer
        Get
            Return miWorkdays
        End Get
        Set(value As Integer)
            miWorkdays = value
        End Set
    End Property
End Class
''' <summary>
''' Class that sorts a date array in ascending order
''' </summary>
Public Class C_Date_Sort_ASC

    Public Sub New()
    End Sub
    ''' <summary>
    ''' Sorts 'ArrayBeingSorted' in ascending order.
    ''' </summary>
    ''' <param name="ArrayBeingSorted">Array being sorted.</param>
    ''' <param name="TagArray">
    ''' Optional array whose items must be switched if the corresponding items in 'ArrayBeingSorted' are switched.
    ''' </param>
    ''' <param name="IncludeZero">
    ''' Optional boolean variable. If omitted, zero position in ArrayBeingSorted array is included, otherwise the
    ''' zero position in ArrayBeingSorted is used as an anchor.
    ''' </param>
    Public Sub Sort(ByRef ArrayBeingSorted() As Date,
                    Optional ByRef TagArray() As String = Nothing,
                    Optional IncludeZero As Boolean = True)

        Dim iStart, iEnd, i, j As Integer
        Dim bGoodOrder, bSwitch As Boolean

        iStart = 0
        iEnd = ArrayBeingSorted.GetUpperBound(0)

        ' When IncludeZero is False, element 0 never moves and sorting starts at index 1.
        If IncludeZero = False Then iStart = 1

        ' With fewer than two elements in the sorted range nothing happens.
        If iEnd > iStart Then
            bSwitch = False
            If Not TagArray Is Nothing Then
                ' Tags are swapped only when TagArray has exactly the same upper bound. Otherwise
                ' the tags are ignored without notice.
                If TagArray.GetUpperBound(0) = iEnd Then bSwitch = True
            End If

            ' Two elements need only one comparison. Larger ranges use a bubble sort.
            Select Case iEnd - iStart + 1
                Case 2
                    ' DateDiff by day compares calendar dates only. Two values on the same day but
                    ' at different times count as equal and are not swapped.
                    If DateDiff(DateInterval.Day, ArrayBeingSorted(iStart), ArrayBeingSorted(iEnd)) < 0 Then
                        SwitchValues(ArrayBeingSorted(iStart), ArrayBeingSorted(iEnd))
                        If bSwitch Then SwitchStrings(TagArray(iStart), TagArray(iEnd))
                    End If
                Case Else
                    For i = 0 To iEnd
                        bGoodOrder = True

                        ' After pass i the last i elements are in their final place, so each pass
                        ' stops earlier.
                        For j = iStart To iEnd - 1 - i
                            If DateDiff(DateInterval.Day, ArrayBeingSorted(j), ArrayBeingSorted(j + 1)) < 0 Then
                                SwitchValues(ArrayBeingSorted(j), ArrayBeingSorted(j + 1))
                                If bSwitch Then SwitchStrings(TagArray(j), TagArray(j + 1))
                                bGoodOrder = False
                            End If
                        Next

                        ' A pass with no swaps means the range is sorted. Equal values are never
                        ' swapped, so their order and their tags are kept.
                        If bGoodOrder Then Exit For

                    Next
            End Select
        End If

    End Sub

    Private Sub SwitchValues(ByRef value1 As Date, ByRef value2 As Date)
        Dim date1 As Date

        date1 = value1
        value1 = value2
        value2 = date1

    End Sub

    Private Sub SwitchStrings(ByRef value1 As String, ByRef value2 As String)
        Dim tt As String

        tt = value1
        value1 = value2
        value2 = tt

    End Sub
End Class
''' <summary>
''' Class that sorts a date array in descending order.
''' </summary>
Public Class C_Date_Sort_DEC

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Sorts 'ArrayBeingSorted' in descending order.
    ''' </summary>
    ''' <param name="ArrayBeingSorted">Array being sorted.</param>
    ''' <param name="TagArray">
    ''' Optional array whose items must be switched if the corresponding items in 'ArrayBeingSorted' are switched.
    ''' </param>
    ''' <param name="IncludeZero">
    ''' Optional boolean variable. If omitted, zero position in ArrayBeingSorted array is included, otherwise the
    ''' zero position in ArrayBeingSorted is used as an anchor.
    ''' </param>
    Public Sub Sort(ByRef ArrayBeingSorted() As Date,
                   Optional ByRef TagArray() As String = Nothing,
                    Optional IncludeZero As Boolean = True)

        Dim iStart, iEnd, i, j As Integer
        Dim bGoodOrder, bSwitch As Boolean

        iStart = 0
        iEnd = ArrayBeingSorted.GetUpperBound(0)

        If IncludeZero = False Then iStart = 1

        If iEnd > iStart Then
            bSwitch = False
            If Not TagArray Is Nothing Then
                If TagArray.GetUpperBound(0) = iEnd Then bSwitch = True
            End If

            Select Case iEnd - iStart + 1
                Case 2
                    ' A later second date gives a positive difference, so swapping puts the newest
                    ' date first.
                    If DateDiff(DateInterval.Day, ArrayBeingSorted(iStart), ArrayBeingSorted(iEnd)) > 0 Then
                        SwitchValues(ArrayBeingSorted(iStart), ArrayBeingSorted(iEnd))
                        If bSwitch Then SwitchStrings(TagArray(iStart), TagArray(iEnd))
                    End If
                Case Else
                    For i = 0 To iEnd
                        bGoodOrder = True

                        For j = iStart To iEnd - 1 - i
                            If DateDiff(DateInterval.Day, ArrayBeingSorted(j), ArrayBeingSorted(j + 1)) > 0 Then
                                SwitchValues(ArrayBeingSorted(j), ArrayBeingSorted(j + 1))
                                If bSwitch Then SwitchStrings(TagArray(j), TagArray(j + 1))
                                bGoodOrder = False
                            End If
                        Next

                        If bGoodOrder Then Exit For

                    Next
            End Select
        End If

    End Sub

    Private Sub SwitchValues(ByRef value1 As Date, ByRef value2 As Date)
        Dim date1 As Date

        date1 = value1
        value1 = value2
        value2 = date1

    End Sub

    Private Sub SwitchStrings(ByRef value1 As String, ByRef value2 As String)
        Dim tt As String

        tt = value1
        value1 = value2
        value2 = tt

    End Sub
End Class
''' <summary>
''' Class that calculates the number of payments needed to pay a debt with fixed payment amounts.
''' </summary>
Public Class C_Debt_Number_Of_Payments

    Private meBalance As Decimal
    Private meInterestRate As Decimal
    Private mePaymentAmount As Decimal
    Private meRemainingBalance As Decimal
    Private miNumberOfPayments As Integer

    Public Sub New()
        meBalance = 0D
        meInterestRate = 0D
        mePaymentAmount = 0D
        meRemainingBalance = 0D
        miNumberOfPayments = 0

    End Sub

    '...get input values and calculate required monthly payment.
    Public Sub Calculate()
        CalculateNumberOfPayments()

    End Sub

    '...input balance of debt to be paid
    Public WriteOnly Property Balance() As Decimal
        Set(value As Decimal)
            meBalance = value
        End Set
    End Property

    '...input annual interest rate of debt to be paid
    Public WriteOnly Property InterestRate() As Decimal
        Set(value As Decimal)
            meInterestRate = value
        End Set
    End Property

    '...output number of payments it will take to pay off the debt
    Public ReadOnly Property NumberOfPayments() As Integer
        Get
            Return miNumberOfPayments
        End Get
    End Property

    '...input the payment amount 
    Public WriteOnly Property PaymentAmount() As Decimal
        '...The payment amount needed to pay off a debt in the given number of months.
        'See formulas at www.direct.gov.uk/en/MoneyTaxAndBenefits/ManagingYourMoney/Debt/index.htm

        Set(value As Decimal)
            mePaymentAmount = value
        End Set
    End Property

    '...output the remaining balance if the payment amount does not pay it off.
    Public ReadOnly Property RemainingBalance() As Decimal
        Get
            Return meRemainingBalance
        End Get
    End Property

    Private Sub CalculateNumberOfPayments()

        ' Single holds about seven significant digits, so large balances lose their cents in these
        ' steps.
        Dim sngBalance, sngInterestRate, sngPaymentAmount As Single
        Dim dblPayments As Double
        Dim iNumberOfPayments As Integer
        Dim decRemainderAmount As Decimal

        Dim ocStringMethods As New C_StringMethods

        Try
            sngBalance = CSng(meBalance)
            sngInterestRate = CSng(meInterestRate)
            ' The rate is read as a percentage, so 6 becomes 0.06 and an entry of 1 means 1%.
            sngInterestRate /= 100
            ' This turns the annual rate into a monthly one, for example 0.06 / 12 = 0.005.
            sngInterestRate = sngInterestRate / 12 '...Monthly interest rate

            '...1 is payment at end of month, 0 is payment at beginning of month.
            Dim etDueDate As DueDate = DueDate.EndOfPeriod

            dblPayments = 0
            sngPaymentAmount = CSng(ocStringMethods.DecimalFromText(CStr(mePaymentAmount)))

            ' The payment is negated because NPer needs the outflow to carry the opposite sign to
            ' the balance. Future value is left at zero, so the count is to a zero balance.
            dblPayments = NPer(sngInterestRate, -sngPaymentAmount, sngBalance, , etDueDate)
            ' NPer returns a fractional count. CInt rounds it to the nearest whole number using
            ' banker's rounding, so the count can fall one short or run one over. The next steps
            ' work out the balance left after exactly that many payments and adjust the count from
            ' it.
            iNumberOfPayments = CInt(dblPayments)

            If sngInterestRate > 0 Then
                ' This gives the balance after n end-of-month payments: B(1+r)^n - P((1+r)^n -
                ' 1)/r. Any value above zero means one more, smaller payment is still due.
                dblPayments = (sngBalance * (1 + sngInterestRate) ^ iNumberOfPayments) - _
                              (sngPaymentAmount * ((((1 + sngInterestRate) ^ iNumberOfPayments) - 1) / sngInterestRate))
            Else
                ' With no interest the payoff is linear. For example, a balance of 1000 with a
                ' payment of 300 gives NPer 3.33, which rounds to 3, leaving 1000 - 900 = 100. The
                ' count then becomes 4 and RemainingBalance is 100.
                dblPayments = sngBalance - (sngPaymentAmount * iNumberOfPayments)
            End If

            ' The remainder is rounded to cents first, so a leftover below half a cent does not
            ' add a payment. When the rounded count overshoots, the remainder is negative and is
            ' stored as it is.
            decRemainderAmount = CDec(Math.Round(dblPayments, 2, MidpointRounding.ToEven))
            If decRemainderAmount > 0 Then iNumberOfPayments += 1

            If iNumberOfPayments < 0 Then iNumberOfPayments = 0

            miNumberOfPayments = iNumberOfPayments
            meRemainingBalance = decRemainderAmount

        Catch ex As Exception
            miNumberOfPayments = 0
            meRemainingBalance = meBalance
        End Try

    End Sub

End Class
''' <summary>
''' Class that calculates the remaining debt after making fixed payments for a given number of months.
''' </summary>
Public Class C_Debt_Remaining_Balance

    Private mbSuccess As Boolean
    Private meBalance As Decimal
    Private meInterestRate As Decimal
    Private mePaymentAmount As Decimal
    Private meRemainingBalance As Decimal
    Private miNumberOfPayments As Integer

    Public Sub New()
        mbSuccess = False
        meBalance = 0D
        meInterestRate = 0D
        mePaymentAmount = 0D
        meRemainingBalance = 0D
        miNumberOfPayments = 0

    End Sub
    Public Sub Calculate()

        mbSuccess = CalculateRemainingBalance()

    End Sub

    '...input balance of debt to be paid
    Public WriteOnly Property Balance() As Decimal
        Set(value As Decimal)
            meBalance = value
        End Set
    End Property

    '...input annual interest rate of debt to be paid
    Public WriteOnly Property InterestRate() As Decimal
        Set(value As Decimal)
            meInterestRate = value
        End Set
    End Property

    '...input number of payments to be paid
    Public WriteOnly Property NumberOfPayments() As Integer
        Set(value As Integer)
            miNumberOfPayments = value
        End Set
    End Property

    '...input the payment amount 
    Public WriteOnly Property PaymentAmount() As Decimal
        '...The payment amount needed to pay off a debt in the given number of months.
        'See formulas at www.direct.gov.uk/en/MoneyTaxAndBenefits/ManagingYourMoney/Debt/index.htm

        Set(value As Decimal)
            mePaymentAmount = value
        End Set
    End Property

    '...output the remaining balance if the payment amount does not pay it off.
    Public ReadOnly Property RemainingBalance() As Decimal
        Get
            Return meRemainingBalance
        End Get
    End Property

    '...indicate if the calculations were successful
    Public ReadOnly Property Success() As Boolean
        Get
            Return mbSuccess
        End Get
    End Property

    ''' <summary>
    ''' The outputs hold their values from the last Calculate call. The inputs are write-only and
    ''' only take effect when Calculate runs again.
    ''' </summary>
    Private Function CalculateRemainingBalance() As Boolean

        Dim sngBalance, sngInterestRate, sngPaymentAmount, sngNumberOfPayments As Single
        Dim sngRemainingBalance As Single
        Dim bSuccess As Boolean

        sngBalance = CSng(meBalance)
        sngInterestRate = CSng(meInterestRate)
        sngInterestRate /= 100
        sngInterestRate = sngInterestRate / 12 '...Monthly interest rate
        sngNumberOfPayments = CSng(miNumberOfPayments)
        sngPaymentAmount = CSng(mePaymentAmount)

        bSuccess = True

        Try
            If sngInterestRate > 0 Then
                ' Example: a balance of 1000 at 12 (read as 0.01 a month) with three payments of
                ' 100 gives 1030.30 - 303.01 = 727.29.
                sngRemainingBalance = CSng((sngBalance * (1 + sngInterestRate) ^ sngNumberOfPayments) - _
                                      (sngPaymentAmount * ((((1 + sngInterestRate) ^ sngNumberOfPayments) - 1) / sngInterestRate)))
            Else
                sngRemainingBalance = sngBalance - (sngPaymentAmount * sngNumberOfPayments)
            End If
        Catch ex As Exception
            sngRemainingBalance = 0
            bSuccess = False
        End Try

        ' A negative result means the payments clear the debt before the given count. The balance
        ' is reported as zero, but Success is False, the same as when the calculation fails.
        If sngRemainingBalance < 0 Then
            sngRemainingBalance = 0
            bSuccess = False
        End If

        meRemainingBalance = CDec(sngRemainingBalance)

        Return bSuccess

    End Function
End Class
''' <summary>
''' Class that sorts a decimal array in ascending order.
''' </summary>
Public Class C_Decimal_Sort_ASC

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Sorts 'ArrayBeingSorted' in ascending order.
    ''' </summary>
    ''' <param name="ArrayBeingSorted">Array being sorted.</param>
    ''' <param name="TagArray">
    ''' Optional array whose items must be switched if the corresponding items in 'ArrayBeingSorted' are switched.
    ''' </param>
    ''' <param name="IncludeZero">
    ''' Optional variable. If omitted, zero position in ArrayBeingSorted array is included, otherwise the
    ''' zero position in ArrayBeingSorted is used as an anchor.
    ''' </param>
    Public Sub Sort(ByRef ArrayBeingSorted() As Decimal,
                   Optional ByRef TagArray() As String = Nothing,
                    Optional IncludeZero As Boolean = True)

        Dim iStart, iEnd, i, j As Integer
        Dim bGoodOrder, bSwitch As Boolean

        iStart = 0
        iEnd = ArrayBeingSorted.GetUpperBound(0)

        If IncludeZero = False Then iStart = 1

        If iEnd > iStart Then
            bSwitch = False
            If Not TagArray Is Nothing Then
                If TagArray.GetUpperBound(0) = iEnd Then bSwitch = True
            End If

            Select Case iEnd - iStart + 1
                Case 2
                    If ArrayBeingSorted(iStart) > ArrayBeingSorted(iEnd) Then
                        SwitchValues(ArrayBeingSorted(iStart), ArrayBeingSorted(iEnd))
                        If bSwitch Then SwitchStrings(TagArray(iStart), TagArray(iEnd))
                    End If
                Case Else
                    For i = 0 To iEnd
                        bGoodOrder = True

                        For j = iStart To iEnd - 1 - i
                            ' Equal amounts are not swapped, so ties keep their original order and
                            ' tags.
                            If ArrayBeingSorted(j) > ArrayBeingSorted(j + 1) Then
                                SwitchValues(ArrayBeingSorted(j), ArrayBeingSorted(j + 1))
                                If bSwitch Then SwitchStrings(TagArray(j), TagArray(j + 1))
                                bGoodOrder = False
                            End If
                        Next

                        If bGoodOrder Then Exit For

                    Next
            End Select
        End If

    End Sub

    Private Sub SwitchValues(ByRef value1 As Decimal, ByRef value2 As Decimal)
        Dim tn As Decimal

        tn = value1
        value1 = value2
        value2 = tn

    End Sub

    Private Sub SwitchStrings(ByRef value1 As String, ByRef value2 As String)
        Dim tt As String

        tt = value1
        value1 = value2
        value2 = tt

    End Sub

End Class
''' <summary>
''' Class that sorts a decimal array in descending order.
''' </summary>
Public Class C_Decimal_Sort_DEC

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Sorts 'ArrayBeingSorted' in descending order.
    ''' </summary>
    ''' <param name="ArrayBeingSorted">Array being sorted.</param>
    ''' <param name="TagArray">
    ''' Optional array whose items must be switched if the corresponding items in 'ArrayBeingSorted' are switched.
    ''' </param>
    ''' <param name="IncludeZero">
    ''' Optional variable. If omitted, zero position in ArrayBeingSorted array is included, otherwise the
    ''' zero position in ArrayBeingSorted is used as an anchor.
    ''' </param>
    Public Sub Sort(ByRef ArrayBeingSorted() As Decimal,
                    Optional ByRef TagArray() As String = Nothing,
                    Optional IncludeZero As Boolean = True)

        Dim iStart, iEnd, i, j As Integer
        Dim bGoodOrder, bSwitch As Boolean

        iStart = 0
        iEnd = ArrayBeingSorted.GetUpperBound(0)

        If IncludeZero = False Then iStart = 1

        If iEnd > iStart Then
            bSwitch = False
            If Not TagArray Is Nothing Then
                If TagArray.GetUpperBound(0) = iEnd Then bSwitch = True
            End If

            Select Case iEnd - iStart + 1
                Case 2
                    If ArrayBeingSorted(iStart) < ArrayBeingSorted(iEnd) Then
                        SwitchValues(ArrayBeingSorted(iStart), ArrayBeingSorted(iEnd))
                        If bSwitch Then SwitchStrings(TagArray(iStart), TagArray(iEnd))
                    End If
                Case Else
                    For i = 0 To iEnd
                        bGoodOrder = True

                        For j = iStart To iEnd - 1 - i
                            ' Swapping on less-than puts the larger amount first. Ties keep their
                            ' order.
                            If ArrayBeingSorted(j) < ArrayBeingSorted(j + 1) Then
                                SwitchValues(ArrayBeingSorted(j), ArrayBeingSorted(j + 1))
                                If bSwitch Then SwitchStrings(TagArray(j), TagArray(j + 1))
                                bGoodOrder = False
                            End If
                        Next

                        If bGoodOrder Then Exit For

                    Next
            End Select
        End If

    End Sub

    Private Sub SwitchValues(ByRef value1 As Decimal, ByRef value2 As Decimal)
        Dim tn As Decimal

        tn = value1
        value1 = value2
        value2 = tn

    End Sub

    Private Sub SwitchStrings(ByRef value1 As String, ByRef value2 As String)
        Dim tt As String

        tt = value1
        value1 = value2
        value2 = tt

    End Sub

End Class
''' <summary>
''' Class to decrypt a string.
''' </summary>
Public Class C_Decrypt
    Dim _mtEncryptedArray() As String
    Dim _mtEncryptedString As String

    Private Enum InputType
        None
        AsArray
        AsString
    End Enum

    Private _meInputType As InputType

    '...New
    Public Sub New(ByVal EncryptedString As String)
        '...2010_04_10 New

        '...Feed info here if it type string
        EncryptedArray = Nothing
        Me.EncryptedString = EncryptedString
        ' The mode is set to string here even when the string setter cleared it to None. An empty
        ' string then decodes to an empty PlainText.
        _meInputType = InputType.AsString

    End Sub

    '...Properties
    Public Property EncryptedArray() As String()
        '...feed info here if it is stored in an array
        Get
            Dim EncArray() As String = _mtEncryptedArray
            Return EncArray
        End Get
        Set(ByVal value() As String)
            If value Is Nothing Then
                ' An empty array replaces Nothing, so the getter returns an empty array rather
                ' than Nothing after it is cleared.
                ReDim _mtEncryptedArray(-1)
                _meInputType = InputType.None
            Else
                _mtEncryptedArray = value
                _meInputType = InputType.AsArray
            End If
        End Set
    End Property

    Public Property EncryptedString() As String
        '...feed info here if it is stored in an string
        Get
            Dim EncString As String = _mtEncryptedString
            Return EncString
        End Get
        Set(ByVal Value As String)
            If Value = vbNullString Or Value.Length <= 0 Then
                _mtEncryptedString = ""
                _meInputType = InputType.None
            Else
                _mtEncryptedString = Value
                _meInputType = InputType.AsString
            End If
        End Set
    End Property

    '...Read Only properties
    Public ReadOnly Property PlainText() As String
        Get
            Dim tsText As String = ""
            ' Whichever setter ran last decides the source. In None mode PlainText is empty.
            Select Case _meInputType
                Case InputType.AsArray '...DecryptedString(ByVal OldString() As String) As String
                    tsText = DecryptedString(_mtEncryptedArray)
                Case InputType.AsString '...DecryptedString(ByVal OldString As String) As String
                    tsText = DecryptedString(_mtEncryptedString)
            End Select

            Return tsText
        End Get
    End Property

    Private Function DecryptedString(ByVal OldString() As String) As String
        ' Decrypt strings in the array 

        Dim intCount As Integer
        Dim tsOld As String = ""

        ' In array mode each element is treated as one whole chunk.
        For intCount = 0 To OldString.GetUpperBound(0)
            tsOld = tsOld & DecryptChunk(OldString(intCount))
        Next intCount

        Return tsOld

    End Function

    Private Function DecryptedString(ByVal OldString As String) As String
        '...decrypt string in 28 character "chunks"
        Const intEncryptLength As Integer = 28

        Dim tsOld As String = ""
        Dim intCount As Integer

        ' The input length must be a multiple of 28, or Substring throws on the shorter final
        ' chunk. Each chunk is decoded on its own and the results are joined in order.
        For intCount = 0 To OldString.Length - 1 Step intEncryptLength
            tsOld = tsOld & DecryptChunk(OldString.Substring(intCount, intEncryptLength))
        Next intCount

        Return tsOld

    End Function
    Private Function DecryptChunk(ByVal OldString As String) As String
        ' Decrypt strings 
        Dim intCount As Integer
        Dim intRatio As Integer
        Dim intEncryptPos As Integer
        Dim tsTempString As String = ""

        ' The first character of a chunk gives its plain-text length as the character code minus
        ' 33. The position table below covers at most twelve characters.
        intRatio = Asc(OldString.Substring(0, 1)) - 33 '...first character is 33, increasing by 1

        For intCount = 1 To intRatio
            Select Case intCount
                Case 1
                    intEncryptPos = 25
                Case 2
                    intEncryptPos = 24
                Case 3
                    intEncryptPos = 22
                Case 4
                    intEncryptPos = 19
                Case 5
                    intEncryptPos = 18
                Case 6
                    intEncryptPos = 16
                Case 7
                    intEncryptPos = 13
                Case 8
                    intEncryptPos = 12
                Case 9
                    intEncryptPos = 10
                Case 10
                    intEncryptPos = 7
                Case 11
                    intEncryptPos = 6
                Case 12
                    intEncryptPos = 4
            End Select

            ' The positions in the table are one-based, hence the minus one. Each character is
            ' restored as 159 minus the code of the stored character.
            tsTempString = tsTempString & (Chr(159 - Asc(OldString.Substring(intEncryptPos - 1, 1))))
        Next
        Return tsTempString

    End Function

End Class
''' <summary>
''' Class that holds a credit card transaction read from a row of a downloaded file.
''' </summary>
Public Class C_Download_CC_Transaction

    Private meTranType As M_Enums.LedgerTransType
    Private mtAmount As String
    Private mtDate As String
    Private mtDescription As String
    Public Sub New(lvi As ListViewItem,
                   DateColumn As Integer,
                   DescriptionColumn As Integer,
                   DebitColumn As Integer,
                   CreditColumn As Integer,
                   Optional MapAmountCol As M_Enums.MapAmountCol = M_Enums.MapAmountCol.None)

        mtAmount = String.Empty
        mtDate = String.Empty
        mtDescription = String.Empty

        ' A negative column index means that field is not mapped and stays empty.
        If DateColumn >= 0 Then mtDate = lvi.SubItems(DateColumn).Text
        If DescriptionColumn >= 0 Then mtDescription = lvi.SubItems(DescriptionColumn).Text

        Dim tsDebitFile As String
        tsDebitFile = String.Empty
        If DebitColumn >= 0 AndAlso lvi.SubItems(DebitColumn).Text.Length > 0 Then _
            tsDebitFile = lvi.SubItems(DebitColumn).Text

        Dim tsCreditFile As String = String.Empty
        If CreditColumn >= 0 AndAlso lvi.SubItems(CreditColumn).Text.Length > 0 Then _
            tsCreditFile = lvi.SubItems(CreditColumn).Text

        ' When both columns hold text the debit column wins. A leading minus flips the type: on a
        ' debit it means refund, and on a credit it means charge.
        If tsDebitFile.Length > 0 Then
            mtAmount = tsDebitFile
            If mtAmount.StartsWith("-") Then
                meTranType = LedgerTransType.Refund
            Else
                meTranType = LedgerTransType.Charge
            End If

        ElseIf tsCreditFile.Length > 0 Then
            mtAmount = tsCreditFile
            If mtAmount.StartsWith("-") Then
                meTranType = LedgerTransType.Charge
            Else
                meTranType = LedgerTransType.Refund
            End If

        End If

        '...ok, in each file at least one column has a value.

        'Process amount so that is it either >= 0 for charges and < 0 for refunds.
        If MapAmountCol = M_Enums.MapAmountCol.None Then
            '...Amount may already be correct.
            If mtAmount.StartsWith("-") Then
                mtAmount = mtAmount.Substring(1)
            End If

        Else
            Select Case MapAmountCol

                ' A single amount column is flipped in sign, for example "-25.00" becomes "25.00"
                ' and "25.00" becomes "-25.00". TranType was already set from the text before the
                ' flip.
                Case M_Enums.MapAmountCol.Amount
                    '...Charges have a - leading sign, refunds have no leading sign.
                    If mtAmount.StartsWith("-") Then
                        mtAmount = mtAmount.Substring(1)
                    Else
                        mtAmount = "-" & mtAmount
                    End If
            End Select
        End If

        '...Done!

    End Sub
    Public ReadOnly Property Amount() As String
        Get
            Return mtAmount
        End Get
    End Property
    Public ReadOnly Property Description() As String
        Get
            Return mtDescription
        End Get
    End Property
    Public ReadOnly Property TranDate() As String
        Get
            Return mtDate
        End Get
    End Property
    Public ReadOnly Property TranType() As M_Enums.LedgerTransType
        Get
            Return meTranType
        End Get
    End Property
End Class
''' <summary>
''' Class to edit a credit card transaction.
''' </summary>
Public Class C_EditCreditCardTransaction

    Private mbEditOk As Boolean
    Public Sub New(ByRef ActivityListview As ListView,
                   CreditCardKey As String,
                   ByRef CallingForm As Form)

        mbEditOk = False
        ' With no row selected the constructor returns at once and EditOK is False.
        If ActivityListview.SelectedItems.Count <= 0 Then Return

        Dim lvi As ListViewItem
        lvi = CType(ActivityListview.SelectedItems(0), ListViewItem)

        ' Rows marked "X" in column 5 are not edited here, and EditOK stays False. Saving writes a
        ' blank to that column.
        If lvi.SubItems(5).Text = "X" Then Return

        '...ok, clicked item is valid.
        Dim ocDateMethods As New C_DateMethods
        ' The starting date is captured before the dialog opens so a changed date can be detected
        ' and the list re-sorted afterwards.
        Dim tsInitialTranDate As String = ocDateMethods(CDate(lvi.SubItems(1).Text))

        Dim ocStringMethods As New C_StringMethods

        Dim F As New F_Credit_Card_Transaction

        '...Set up
        F.CreditCardKey = CreditCardKey
        F.Mode = M_Enums.EventMode.EditEvent
        ' CallingForm must be an F_Credit_Card_Activity or the cast throws.
        F.CallingFormCardActivity = CType(CallingForm, F_Credit_Card_Activity)

        With F

            '...Set controls
            .dtpDate.Value = CDate(lvi.SubItems(1).Text)
            .txtDescription.Text = lvi.SubItems(2).Text
            .txtMemo.Text = lvi.SubItems(3).Text
            '...next set while categories is not populated is handled internally in TranType (SelectedIndexChanged)
            .Category = lvi.SubItems(4).Text
            .Type = lvi.SubItems(6).Text
            .txtAmount.Text = ocStringMethods.MoneyFormat(ocStringMethods.DecimalFromText(lvi.SubItems(7).Text), True)

            Dim ocComboboxMethods As New C_ComboboxMethods
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim etTranType As LedgerTransType = CType(ocComboboxMethods.ComboboxItemTagAsInteger(.cmbType), LedgerTransType)
                With ActivityListview.SelectedItems(0)

                    ' Column 0 holds the category tag and the type tag joined by a tab. It is
                    ' rewritten on every save.
                    .SubItems(0).Text = ocComboboxMethods.ComboboxItemTagAsString(F.cmbCategories) & vbTab & ocComboboxMethods.ComboboxItemTagAsString(F.cmbType)

                    .SubItems(1).Text = F.dtpDate.Value.ToShortDateString
                    .SubItems(2).Text = F.txtDescription.Text
                    .SubItems(3).Text = F.txtMemo.Text
                    'F.cmbCategories.Tag belongs to field 0, however it does not appear in Listview, so, do not store.
                    If etTranType = LedgerTransType.Payment Then
                        .SubItems(4).Text = " "
                    Else
                        .SubItems(4).Text = F.cmbCategories.Text
                    End If
                    .SubItems(5).Text = " " 'Not a split tran
                    .SubItems(6).Text = F.cmbType.Text

                    .SubItems(7).Text = ocStringMethods.MoneyFormat(ocStringMethods.DecimalFromText(F.txtAmount.Text), False)
                End With

                '...done
                '...resort listview if the date changed.
                If tsInitialTranDate <> ocDateMethods(F.dtpDate.Value) Then
                    Dim LvMethods As New C_ListviewMethods
                    ' The list is re-sorted on the date column only when the day changed, which
                    ' keeps the rest of the order as it was otherwise.
                    LvMethods.Sort(ActivityListview, 1, True, True, C_ListviewMethods.ListviewColType.DateCol)
                End If

                ' EditOK becomes True only when the dialog returns OK. A cancel leaves the list
                ' untouched.
                mbEditOk = True
            End If
        End With

    End Sub
    Public ReadOnly Property EditOK() As Boolean
        Get
            Return mbEditOk
        End Get
    End Property
End Class
''' <summary>
''' Class that populates a combobox with expense categories.
''' </summary>
Public Class C_Populate_Categories

    Public Sub New(ByRef CBox As ComboBox,
                   Optional AddAll As Boolean = False)

        Dim ocComboboxMethods As New C_ComboboxMethods

        CBox.BeginUpdate()
        CBox.Items.Clear()

        ' The "All" entry has an empty key and comes first, so it becomes the initial selection.
        If AddAll Then ocComboboxMethods.AddComboboxItem(CBox, "All", "")

        Dim ocCategories As New C_Outgo_Categorys(M_Members.gtApp_Outgo_Categories_Path)
        Dim oc_Cat As C_Outgo_Category

        For Each oc_Cat In ocCategories.Items
            ocComboboxMethods.AddComboboxItem(CBox, oc_Cat.Name, oc_Cat.Key)
        Next

        If CBox.Items.Count > 0 Then CBox.SelectedIndex = 0
        CBox.EndUpdate()

    End Sub

End Class
''' <summary>
''' Class that populates a combobox with credit card transaction types.
''' </summary>
Public Class C_Populate_CC_Tran_Type

    Public Sub New(ByRef CBox As ComboBox,
                   LType As M_Enums.LedgerType,
                   Optional IncludePayment As Boolean = True)

        Dim bIncludePayment As Boolean = True

        'added to populate a combobox with the Credit Card Tran Types

        Dim tsTranTypeNames() As String
        Dim j As Integer
        Dim jStart, jEnd As Integer

        ' Each item's tag is the member's position among the enum names. Callers cast that tag
        ' back to LedgerTransType, so the enum members must keep values that equal their
        ' positions.
        tsTranTypeNames = [Enum].GetNames(GetType(LedgerTransType))
        jStart = 0
        Select Case LType

            Case LedgerType.CreditCard
                ' Credit card ledgers skip the first two members. When IncludePayment is False the
                ' last member is also left out.
                jStart = 2
                Select Case IncludePayment
                    ' bIncludePayment is always True, so this case matches only when
                    ' IncludePayment is True.
                    Case bIncludePayment
                        jEnd = tsTranTypeNames.GetUpperBound(0)
                    Case Else
                        jEnd = tsTranTypeNames.GetUpperBound(0) - 1
                End Select

            Case Else
                ' Every other ledger type lists only the first two members.
                jEnd = 1

        End Select

        Dim ocComboboxMethods As New C_ComboboxMethods
        Dim ocStringMethods As New C_StringMethods

        CBox.BeginUpdate()
        CBox.Items.Clear()

        For j = jStart To jEnd
            ocComboboxMethods.AddComboboxItem(CBox, ocStringMethods.SplitEnumName(tsTranTypeNames(j)), j.ToString)
        Next

        If CBox.Items.Count > 0 Then CBox.SelectedIndex = 0
        CBox.EndUpdate()

    End Sub

End Class
''' <summary>
''' Class that populates a combobox with income categories.
''' </summary>
Public Class C_Populate_Incomes

    Public Sub New(ByRef CBox As ComboBox,
                   Optional IgnoreKey As String = "",
                   Optional IgnoreIncomesWithSavingPlan As Boolean = False,
                   Optional IncludeHidden As Boolean = False)

        Dim bIncludeHidden As Boolean = True

        CBox.BeginUpdate()
        CBox.Items.Clear()
        Dim ocIncomes As New C_Incomes(M_Members.gtApp_Incomes_Path)
        Dim ocSavings As New C_Savings(M_Members.gtApp_Savings_Path)
        Dim I As C_Income
        Dim bAdd As Boolean

        Dim tsName As String

        For j As Integer = 0 To ocIncomes.Items.Count - 1
            I = ocIncomes.Item(j)
            bAdd = True
            ' Incomes whose key gives True from the savings lookup are left out when asked.
            If IgnoreIncomesWithSavingPlan AndAlso ocSavings.AnySavingsTiedToIncome(I.Key) Then
                bAdd = False
            End If
            If bAdd Then
                Select Case IncludeHidden
                    ' With IncludeHidden the shown name carries the status text. Otherwise only
                    ' the plain name is shown.
                    Case bIncludeHidden
                        tsName = I.GetNameWithStatus
                    Case Else
                        tsName = I.Name
                End Select
                ' An empty IgnoreKey keeps every income. Otherwise the income with that key is
                ' skipped.
                If IgnoreKey.Length <= 0 Then
                    Dim ocComboboxMethods As New C_ComboboxMethods
                    ocComboboxMethods.AddComboboxItem(CBox, tsName, I.Key)
                Else
                    If I.Key <> IgnoreKey Then
                        Dim ocComboboxMethods As New C_ComboboxMethods
                        ocComboboxMethods.AddComboboxItem(CBox, tsName, I.Key)
                    End If
                End If
            End If
        Next
        If CBox.Items.Count > 0 Then CBox.SelectedIndex = 0
        CBox.EndUpdate()

    End Sub

End Class
''' <summary>
''' Class that populates a combobox with interval names.
''' </summary>
Public Class C_Populate_Intervals_Combobox
    Public Sub New(ByRef CBox As ComboBox,
                   IncludeContinuous As Boolean)

        CBox.Items.Clear()

        ' The list shows each item's DisplayText member.
        CBox.DisplayMember = "DisplayText"

        Dim ocComboboxMethods = New C_ComboboxMethods
        If IncludeContinuous Then
            ' Each tag is the number of times per year, and Continuous uses "0".
            ocComboboxMethods.AddComboboxItem(CBox, "Continuous", "0")
        End If
        ocComboboxMethods.AddComboboxItem(CBox, "Daily (365/yr)", "365")
        ocComboboxMethods.AddComboboxItem(CBox, "Weekly (52/yr", "52")
        ocComboboxMethods.AddComboboxItem(CBox, "Bi-Weekly (26/yr)", "26")
        ocComboboxMethods.AddComboboxItem(CBox, "Semi-Monthly (24/yr)", "24")
        ocComboboxMethods.AddComboboxItem(CBox, "Monthly (12/yr)", "12")
        ocComboboxMethods.AddComboboxItem(CBox, "Bi-Monthly (6/yr)", "6")
        ocComboboxMethods.AddComboboxItem(CBox, "Quarterly (4/yr)", "4")
        ocComboboxMethods.AddComboboxItem(CBox, "Semi-Annually (2/yr)", "2")
        ocComboboxMethods.AddComboboxItem(CBox, "Annually (1/yr)", "1")

        ' Prepending Continuous moves Monthly from index 4 to 5.
        If IncludeContinuous Then
            '...selects monthly
            CBox.SelectedIndex = 5
        Else
            '...selects monthly
            CBox.SelectedIndex = 4
        End If

    End Sub
End Class
''' <summary>
''' Class that copies email address to clipboard or send email using default email app.
''' </summary>
Public Class C_Send_Email

    Public Sub New(Address As String)

        Dim bDefault As Boolean
        Dim ocStringMethods As New C_StringMethods

        ' The stored EmailOption decides between copying, asking and opening the mail app.
        Select Case M_Members.LocalINIValues.EmailOption

            Case M_Enums.EmailChoice.CopyEmail
                ocStringMethods.CopyToClipboard(Address, "Address copied to clipboard")

            Case M_Enums.EmailChoice.AskMe

                ' Cancel does nothing. No copies without a confirmation message, and No opens the
                ' mail app below.
                Select Case MessageBox.Show("Copy the email address to the clipboard?" & vbNewLine & vbNewLine &
                                                "(Click on No to open the default email app)",
                                                "Email Tech Support", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.Yes
                        ocStringMethods.CopyToClipboard(Address, "")

                    Case Windows.Forms.DialogResult.No
                        bDefault = True

                End Select

        End Select

        ' This path runs for the DefaultEmail option or for No in the ask dialog.
        If M_Members.LocalINIValues.EmailOption = M_Enums.EmailChoice.DefaultEmail OrElse bDefault = True Then
            '...open the default email app using mailto protocal
            Dim tbMailtoString As New System.Text.StringBuilder With {.Length = 0}
            tbMailtoString.Append("mailto:")
            tbMailtoString.Append(Address)
            tbMailtoString.Append("?Subject=")
            tbMailtoString.Append(My.Application.Info.Title)
            tbMailtoString.Append(" (")
            tbMailtoString.Append(My.Application.Info.Version.ToString)
            tbMailtoString.Append(")")

            ' A mailto string is passed to the shell, which opens the user's registered mail
            ' handler.
            Diagnostics.Process.Start(tbMailtoString.ToString)
        End If

    End Sub
End Class
