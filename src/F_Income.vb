Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Income
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents, so a Handles clause naming this field is rewired automatically whenever
    ''' the field is reassigned, and Friend lets code anywhere in the assembly reach the control.
    ''' </summary>
    Friend WithEvents txtNetHourlyRate As TextBox
    ''' <summary>
    ''' These four labels share the same Friend WithEvents form, so each can also carry
    ''' Handles-based event handlers.
    ''' </summary>
    Friend WithEvents lblNameColumn As Label
    Friend WithEvents lblNetReceiptColumn As Label
    Friend WithEvents lblPayPeriodsColumn As Label
    Friend WithEvents lblPaydaysColumn As Label

    ' FIELDS --------------------------------------------------- FIELDS --------------------------------------------------- FIELDS --------------------------------------------------- FIELDS --------------------------------------------------- FIELDS

End Class
