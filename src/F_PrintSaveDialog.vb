' A modal dialog for print settings. On load it fills font size, column spacing and heading
' centering from M_Members.LocalINIValues. It writes those three back to the INI only if one
' changed and the dialog closes with OK. Enter and Escape are handled at form level. Callers read
' the chosen values, and the report heading, which is never saved, through the properties after
' the dialog closes.
Imports System.Windows.Forms

Public Class F_PrintSaveDialog
    ''' <summary>
    ''' Set by any change to the three setting controls and never reset; it is the first condition
    ''' for saving on close.
    ''' </summary>
    Private mbPropertyChanged As Boolean = False

    ''' <summary>
    ''' If the settings have been changed and the dialog was confirmed, they are saved to disk.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub F_PrintSaveDialog_FormClosing(
     ByVal sender As System.Object,
     ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Escape, or closing without OK, leaves DialogResult as Cancel, so nothing is written even
        ' when settings changed.
        If mbPropertyChanged AndAlso Me.DialogResult = Windows.Forms.DialogResult.OK Then
            With M_Members.LocalINIValues
                .PrintCenterHeading = chkCenter.Checked
                .PrintColumnSpacing = nudColumnSpacing.Value
                .PrintFontSize = nudFontSize.Value
                .WriteINI()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Process the keyboard commands Enter, Escape.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub F_PrintDialog_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Return
                ' Enter in the heading text box is left to that box rather than confirming the
                ' dialog.
                If Me.ActiveControl.Name = "txtReportHeading" Then Return
                ' Suppressing the key press stops the focused control from also receiving the
                ' Enter.
                e.SuppressKeyPress = True
                btnOK.PerformClick()

            Case Keys.Escape
                e.SuppressKeyPress = True
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()

        End Select
    End Sub

    Private Sub F_PrintSaveDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' NumericUpDown.Value throws ArgumentOutOfRangeException if the stored value lies outside
        ' the control's Minimum and Maximum.
        nudFontSize.Value = M_Members.LocalINIValues.PrintFontSize
        nudColumnSpacing.Value = M_Members.LocalINIValues.PrintColumnSpacing
        chkCenter.Checked = M_Members.LocalINIValues.PrintCenterHeading
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles nudFontSize.ValueChanged, nudColumnSpacing.ValueChanged, chkCenter.CheckedChanged
        mbPropertyChanged = True
    End Sub

    Public ReadOnly Property CenterHeading() As Boolean
        Get
            Return chkCenter.Checked
        End Get
    End Property

    Public ReadOnly Property ColumnSpacing() As Integer
        Get
            ' The Decimal is converted implicitly to Integer with banker's rounding, so 2.5
            ' becomes 2 and 3.5 becomes 4.
            Return nudColumnSpacing.Value
        End Get
    End Property

    Public ReadOnly Property FontSize() As Single
        Get
            Return nudFontSize.Value
        End Get
    End Property

    Public Property Heading() As String
        Get
            Return txtReportHeading.Text
        End Get
        Set(value As String)
            txtReportHeading.Text = value
        End Set
    End Property
End Class
