Option Strict On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_MDIMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnCalculators_LoanPayment As System.Windows.Forms.Button
    Friend WithEvents btnCalculators_AmortizeLoan As System.Windows.Forms.Button

    Private mbShowGroups As Boolean

    Private mcItemsListed As Decimal

#Region "Database Table Classes"
    ''' <summary>
    ''' Every table field in this region is Nothing until it is assigned. Calling a member through
    ''' one before that throws a NullReferenceException.
    ''' </summary>
    Private moIncome As C_Income
    Private moBill As C_Bill
    Private moLedgers As C_Ledgers
    Private moPayments As C_Payments
    ''' <summary>
    ''' This is Friend rather than Private so other forms in the assembly can reach it. It stays
    ''' Nothing until something assigns it.
    ''' </summary>
    Friend moProjectionDates As C_Projection_Dates

    'Implementing past due income functionality.

    Private moSaving As C_Saving
#End Region

    ''' <summary>
    ''' Because this reference is held in a field, the ListView it points at stays reachable for as
    ''' long as this form does, unless code sets the field back to Nothing.
    ''' </summary>
    Private moTempListview As ListView ' used for both Contacts to sort selected contact info to the top of list

    ''' <summary>
    ''' Until assigned, this holds the ShownMainPanel member whose value is 0, not "no panel".
    ''' </summary>
    Private moCurrentPanel As M_Enums.ShownMainPanel

    Private mrGrpColor As Color

    'Reconciliation
    'The statement date and ending balance entered on F_Statement form.
    'Thes are the non-cleared entries during Reconciliation.
    'This variable is used for Checking Account register balancing.
    'This variable is used to store the check numbers and amounts of entries which 
    'have a cleared status.  It is re-initiated in F_Statement.Load event.

    ''' <summary>
    ''' A Private event can only be raised, and only given handlers, from code inside this class.
    ''' RaiseEvent with no handler attached does nothing, so raising it before anything has
    ''' subscribed reaches no one.
    ''' </summary>
    Private Event Shutdown As ShutdownEventHandler
End Class
