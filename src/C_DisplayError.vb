''' <summary>
''' Restores the arrow cursor, then shows a modal error box. After it is closed, the application
''' exits if ErrEndProgram is set.
''' </summary>
Public Class C_DisplayError
    Sub New(ErrMsg As String, Optional ErrTitle As String = "Error", Optional ErrEndProgram As Boolean = False)

        Dim oForm As New C_FormMethods
        oForm.TurnOnArrow()
        MessageBox.Show(ErrMsg, ErrTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        If ErrEndProgram Then Application.Exit()

    End Sub
End Class
