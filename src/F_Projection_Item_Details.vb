''' <summary>
''' Dialog listing the detail entries behind one projected item. Column 0 is held at zero width, so
''' Description is the first visible column.
''' </summary>
Public Class F_Projection_Item_Details

#Region "Variables"
    ''' <summary>
    ''' Applied to the listview only in Load, so any change made after the form has loaded is
    ''' ignored.
    ''' </summary>
    Dim mbShowGroups As Boolean = True      'Default show the groups in the listview.
#End Region

#Region "EventHandlers"
    'All keypresses in the form
    Private Sub F_Income_Details_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        '*************************************************************************
        'Tag:               F_Projection_Item_Details.F_Income_Details_KeyDown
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
                ' KeyPreview lets the form see Escape first. Suppressing it here stops the key
                ' from also reaching the focused listview.
                e.SuppressKeyPress = True
                ' Setting Cancel means a caller using ShowDialog always gets Cancel back when
                ' Escape is pressed.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            Case Else
                'No action required
        End Select
    End Sub

    ''' <summary>
    ''' ShowTheGroups must be set before Show or ShowDialog, because this is the only place it is
    ''' read.
    ''' </summary>
    Private Sub F_Projection_Item_Details_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '*************************************************************************
        'Tag:               F_Projection_Item_Details.F_Projection_Item_Details_Load
        'Called By:         Form load
        'Calls:             Nothing
        'Date:              01-Dec-13
        'Purpose:           Show or hide the groups in the listview
        '----------------------------------------------------------------------------------------------------
        'Amended            Issue#        By        Reason
        'DD-MMM-YY          134                     Original
        '*************************************************************************
        lvwDetails.ShowGroups = mbShowGroups
    End Sub

    Private Sub F_Projection_Item_Details_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        '*************************************************************************
        'Tag:               F_Projection_Item_Details.F_Projection_Item_Details_Shown
        'Called By:         Fom shown event occuring
        'Calls:             Nothing
        'Date:              31-Jan-10
        'Purpose:           Preselect the first item in the listview
        '----------------------------------------------------------------------------------------------------
        'Amended            Issue#        By        Reason
        'categoryDD-MMM-YY  issue no      Initials  Detail
        '07-Feb-10          83                      Add highlight
        '*************************************************************************
        If lvwDetails.Items.Count > 0 Then
            ' The count check is needed because Items(0) throws on an empty list. HideSelection is
            ' False, so the highlight stays visible even when the listview lacks focus.
            lvwDetails.Items(0).Selected = True
        End If
    End Sub

    Private Sub picCalendar_Click(sender As Object, e As EventArgs) Handles picCalendar.Click
        '*************************************************************************
        'Tag:               F_Projection_Item_Details.picCalendar_Click
        'Called By:         
        'Calls:             
        'Date:              14-Mar-17
        'Purpose:           Display the calendar form
        '----------------------------------------------------------------------------------------------------
        'Amended            Issue#        By        Reason
        'DD-MMM-YY          131                     Original
        '*************************************************************************
        Dim lclass As New C_FormMethods
        ' Passes this form in as the argument to the calendar opener.
        lclass.OpenReferenceCalendar(Me)
    End Sub

#End Region

#Region "Custom"
    ''' <summary>
    ''' Write-only. It has an effect only when set before the form loads.
    ''' </summary>
    Public WriteOnly Property ShowTheGroups() As Boolean
        Set(value As Boolean)
            mbShowGroups = value
        End Set
    End Property

#End Region
End Class
