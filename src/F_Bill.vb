' Designer half of a Windows Forms form. It declares the component container, the tooltip,
' picture-box and label controls, and private flags, amounts, enum modes and string keys for the
' form's logic to read and set.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Bill
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These are declared WithEvents so that handlers in the class can bind to them with Handles
    ''' clauses. Assigning a new control to a field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents tlpTooltip As ToolTip
    Friend WithEvents picClearCreditCard As PictureBox
    Friend WithEvents picClearPeriodicPayments As PictureBox
    Friend WithEvents picSelectAllHolidays As PictureBox
    Friend WithEvents picUnselectAllHolidays As PictureBox
    Friend WithEvents picEditHolidays As PictureBox
    Friend WithEvents lblNameColumn As Label
    Friend WithEvents lblPaymentColumn As Label
    Friend WithEvents lblWhenDueColumn As Label
    Friend WithEvents lblScheduleColumn As Label
    Friend WithEvents picHistory As PictureBox

   Private mbActive As Boolean
   Private mbIgnoreClick As Boolean
   Private mbLoadingForm As Boolean
   Private mbUpdateMain As Boolean
   ''' <summary>
   ''' Decimal keeps this amount exact in base 10, so comparisons are not thrown off by binary
   ''' floating-point rounding.
   ''' </summary>
   Private mcOriginalNormalAmt As Decimal
   Private meMode As M_Enums.EventMode
   Private moLinkLedgerType As M_Enums.LedgerType
   Private moNT As C_NumericTextbox
   Private mtBillKey As String
   Private mtLinkLedgerKey As String
   Private mtNewBillOutgoCategoryKey As String
   Private mtOutgoCategoryKey As String
End Class
