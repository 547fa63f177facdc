Partial Public Class F_Income
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#Region "Variables"

    ''' <summary>
    ''' The form starts as a new entry until set otherwise.
    ''' </summary>
    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent

    Private moIncomeEditor As New C_Income_Editor

    Private mtIncomeKey As String = String.Empty 'used as original name if renaming, new name if saving.
    Private mtNewIncomeKey As String = String.Empty 'used to hold new name for renaming event.
    Private mtOriginalStartDate As String = String.Empty
    Private mcOriginalNormalAmt As Decimal = 0

    Private mbIsShown As Boolean = False
    Private mbLoadingForm As Boolean = True

    Private mbClearingTextboxes As Boolean = False

#End Region 'Variables

    Private moNT As New C_NumericTextbox

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form dispose even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose, and skipped when the designer
            ' created no container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
