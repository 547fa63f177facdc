' Holds the state of the main MDI form and sets up and tears down its components. The state is
' running decimal totals, per-column total arrays, event-suppression and mode flags, display
' colors, row labels and keys, and bank-reconciliation figures. Friend members are open to other
' code in the assembly and the rest stay private to the form. The constructor runs the designer
' setup first, then adds every context menu strip found in the form's non-public fields to the
' components container. Dispose later releases that container together with the strips.
Partial Public Class F_MDIMain
   Inherits Form

   ''' <summary>
   ''' Field initializers run before the constructor body, so this holds the time the form instance
   ''' was created.
   ''' </summary>
   Friend compDate As DateTime = Now()
   Private lastAlphaDate As String = "#08/31/2016#"

   Private compMode As CompileMode = CompileMode.Live

   Private mbFirstTimeAppIsRun As Boolean = False
   Private mbIgnoreClear As Boolean = False
   Private mbIgnoreIndexChange As Boolean = False
   ''' <summary>
   ''' This flag and mbLoadingForm start True while the other flags start False, so code reading
   ''' them sees the suppressed or loading state until something clears them.
   ''' </summary>
   Private mbIgnoreCheckedChange As Boolean = True
   Private mbIgnoreClick As Boolean = False
   Private mbLoadingForm As Boolean = True
   Private mbDidProjectionAction As Boolean = False
   Private mbSelectFirstBill As Boolean = True
   Private mbUnpredictableIncome As Boolean = False
   Private mbUnscheduledBill As Boolean = False
   Private mbUserCancelled As Boolean = False

   Private mcAvailableTotal As Decimal = 0@
   Private mcBillTotal As Decimal = 0@
   Private mcCreditCardTotal As Decimal = 0@
   Private mcRemainingTotal As Decimal = 0@
   Private mcSavingsTotal As Decimal = 0@
   Private mcSpecialFocusTotal As Decimal = 0@
   Private mcSpendingMoneyTotal As Decimal = 0@

   ''' <summary>
   ''' These arrays start empty rather than Nothing, so Length is 0 and For Each loops over them do
   ''' nothing until they are given a size.
   ''' </summary>
   Private mcOnHand() As Decimal = {}
   Private mcLedgers() As Decimal = {}
   Private mcIncomeColumnTotals() As Decimal = {}
   Private mcSpendingMoneyTotals() As Decimal = {}
   Private mcPaymentColumnTotals() As Decimal = {}
   Private mcCreditCardColumnTotals() As Decimal = {}
   Private mcSpecialFocusTotals() As Decimal = {}
   Private mcSavingsTotals() As Decimal = {}
   Private mcCreditCardPaymentTotals() As Decimal = {}
   Private mcSubtotals() As Decimal = {}

   Private miBottomLineIndex As Integer = 0
   Private miNumericColumns As Integer = 0
   Private miSMRowIndex As Integer = 0

   Private miSidePanelWidth As Integer = 523

   ''' <summary>
   ''' The collections are created with the form, so they start empty rather than Nothing.
   ''' </summary>
   Private moPaymentFilePaths As New List(Of String)
   Private moLV As New C_ListviewMethods
   Private moBill_And_CC_Balances As New List(Of C_Bill_And_CC_Balances)
   Private moCharged_Payments As New List(Of C_Bill_And_CC_Balances)
   Friend moPastDueIncomes As New C_Projection_Incomes

   Friend mrBillCategoryForecolor As Color = Color.Blue
   Private mrCreditCardPaymentForecolor As Color = Color.SlateBlue
   Private mrFirstColumnBackcolor As Color = Color.LightGoldenrodYellow
   Friend mrNormalAmountForecolor As Color = Color.Black
   Private mrOutgoHighlightBackcolor As Color = Color.LightGray
   Friend mrAmountWarningForecolor As Color = Color.Red
   Private mrRowTotalColor As Color = Color.PeachPuff
   Private mrBlack As Color = Color.Black
   Private mrYellow As Color = Color.Yellow

   ''' <summary>
   ''' mtTotalLine starts with the same five-space indent, so total rows line up under indented bill
   ''' names.
   ''' </summary>
   Private mtBillNameIndent As String = "     "
   Private mtEntries() As String = {}
   Private mtHideRowTotals As String = "Hide row totals"
   Private mtLinkToSaving As String = "Link to saving"
   Private mtPaymentsNotIncluded As String = "Payments are not included in look ahead"
   Private mtProjectionDate As String = String.Empty
   Private mtRemoveLinkToSaving As String = "Remove link"
   Private mtScheduledPayments As String = "Payments scheduled for the next 12 months"
   Private mtShowRowTotals As String = "Show row totals"
   Private mtZeroValue As String = String.Empty
   Private mtTotalLine As String = "     Total"

   Private strBILL_CAT As String = "BillCat"
   Private strCCs As String = "CreditCrds"
   Private strHOLIDAYS As String = "Holidays"
   Private strSAVINGS_ID As String = "SavingsCat"
   Private strSFs As String = "SpecFoci" 'special foci
   Private strSUBTOTAL_KEY As String = "SubTotal"
   Private strTOTAL_AVAIL_KEY As String = "TotalAvailable"

   Private strCHECKING_ACCT As String = "CheckingAcct"
   Private strCUSHION As String = "Unallocated balance"
   Private strLEDGERS As String = "From bills & credit cards"
   Private strINCOME_TOTAL As String = "Incomes"
   Private strAVAILABLE As String = "Expected to be available"
   ''' <summary>
   ''' Several label pairs here hold identical text, such as strBILLS and strBILLS_TOTAL; changing
   ''' one does not change the other.
   ''' </summary>
   Private strBILLS As String = "Bill payments"
   Private strBILLS_TOTAL As String = "Bill payments"
   Private strCREDIT_CARDS As String = "Credit card payments"
   Private strCC_TOTAL As String = "Credit card payments"
   Private strSPECIAL_FOCUS As String = "Sinking fund set asides"
   Private strSF_TOTAL As String = "Sinking fund set asides"
   Private strSAVING As String = "Saving set asides"
   Private strSAVINGS_TOTAL As String = "Saving set asides"
   Private strOUTGO As String = "Cash payments & set asides"
   Private strNET_CASH_FLOW As String = "Net cashflow"
   Private strPLUS_MINUS As String = "Chg in unallocated balance"
   Private strPAID_WITH_CC As String = "Credit card payments"
   Private strSET_ASIDES As String = "Set Asides"

   Friend maStatementDate As String = String.Empty
   Friend mdStatementEndingBalance As Decimal = 0@
   Friend mdDepositsNotOnStatement As Decimal = 0@
   Friend mdChecksNotOnStatement As Decimal = 0@
   Friend mdRegisterEndingBalance As Decimal = 0@

   ''' <summary>
   ''' The Hashtable is untyped, so keys and values come back as Object and callers must cast them.
   ''' </summary>
   Friend moClearedEntries As New Hashtable

   ''' <summary>
   ''' InitializeComponent must run first, because the strip fields stay Nothing until it creates
   ''' them. Reflection reads the form's instance non-public fields, which include the fields behind
   ''' designer-declared controls.
   ''' </summary>
   Public Sub New()
       InitializeComponent()
       ' Mono's ContextMenuStrip(IContainer) does not add the strip to components, where Load looks
       ' for the help menus to fill.
       For Each oField As Reflection.FieldInfo In GetType(F_MDIMain).GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
           ' Strip fields that are still Nothing are skipped. Strips added here also get disposed
           ' when components is disposed.
           If oField.FieldType Is GetType(ContextMenuStrip) AndAlso oField.GetValue(Me) IsNot Nothing Then components.Add(CType(oField.GetValue(Me), ContextMenuStrip))
       Next
   End Sub

   ''' <summary>
   ''' The attribute makes the debugger step over this method instead of into it.
   ''' </summary>
   <System.Diagnostics.DebuggerNonUserCode()>
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
       ' The Finally block makes the base Dispose run even if disposing components throws.
       Try
           ' components is only disposed on an explicit dispose and only if it exists; a finalizer
           ' call skips it.
           If disposing AndAlso components IsNot Nothing Then
               components.Dispose()
           End If
       Finally
           MyBase.Dispose(disposing)
       End Try
   End Sub

End Class
