''' <summary>
''' Removes the control named "grey_panel_name" from a form, looking only at the form's own
''' top-level controls. The loop stops at the first match, so one call disposes at most one such
''' panel, and layout is suspended while it runs.
''' </summary>
Public Class C_ClearForm

    Public Sub New()

    End Sub

    Public Sub New(ByRef TheForm As Form)
        ClearForm(TheForm)
    End Sub

    Public Sub ClearIt(ByRef TheForm As Form)
        ClearForm(TheForm)
    End Sub

    Private Sub ClearForm(ByRef TheForm As Form)
        Dim MainForm As F_MDIMain = moF_MDIMain
        TheForm.SuspendLayout()
        For Each CTL As Control In TheForm.Controls
            If CTL.Name = "grey_panel_name" Then
                CTL.SendToBack()
                CTL.Dispose()
                Exit For
            End If
        Next
        TheForm.ResumeLayout()
    End Sub

End Class
