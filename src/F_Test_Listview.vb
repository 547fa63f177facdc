''' <summary>
''' Test dialog whose listview fills the whole client area.
''' </summary>
Public Class F_Test_Listview

#Region "EventHandlers"
    'All keypresses in the form
    Private Sub F_Test_Listview_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        '*************************************************************************
        'Tag:               F_Test_Listview.F_Test_Listview_KeyDown
        'Called By:         Beprepared
        'Calls:             Nothing
        'Date:              29-Sep-08
        'Purpose:           Close if escape is pressed
        '----------------------------------------------------------------------------------------------------
        'Amended            Issue#        By        Reason
        'DD-MMM-YY          999                     Nothing
        '*************************************************************************
        Select Case e.KeyCode
            Case Keys.Escape                'esc closes
                ' Unlike the details dialog, this sets no DialogResult and does not suppress the
                ' key.
                Me.Close()
            Case Else
                'No action required
        End Select
    End Sub

    ''' <summary>
    ''' Runs on Shown, after the first display, so the listview already exists on screen when its
    ''' focus is cleared.
    ''' </summary>
    Private Sub F_Test_Listview_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        '*************************************************************************
        'Tag:               F_Test_Listview.F_Test_Listview_Shown
        'Called By:         Form shown event occuring
        'Calls:             C_ListviewMethods.ClearFocus
        'Date:              01-Dec-13
        'Purpose:           Clear the focus from the listview
        '----------------------------------------------------------------------------------------------------
        'Amended            Issue#        By        Reason
        'DD-MMM-YY          999                     Nothing
        '*************************************************************************
        Try
            Dim lclass As New C_ListviewMethods
            ' Any exception from ClearFocus is discarded, and the dialog stays open either way.
            lclass.ClearFocus(lvwTest)
        Catch ex As Exception

        End Try
    End Sub
#End Region

End Class
