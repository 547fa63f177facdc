Imports System.ComponentModel
''' <summary>
''' An about box filled from the assembly info and closed by Escape or the cancel picture.
''' </summary>
Public Class F_About

   ' Tool tip control
   Private tt As New ToolTip

   Public Sub New()

      ' This call is required by the designer.
      InitializeComponent()

   End Sub

   Private Sub F_About_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

      If e.KeyCode = Keys.Escape Then
         ' KeyPreview is set in the designer, so Escape reaches this handler even when a child
         ' control has focus.
         e.SuppressKeyPress = True ' Do not call other key handlers
         Me.Close()
      End If

   End Sub

   ''' <summary>
   ''' The form stays transparent and hidden until its Shown event makes it visible.
   ''' </summary>
   Private Sub F_About_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated

      ' Opacity of 0% is invisible
      Me.Opacity = 0
      ' Invisible at first opening
      Me.Visible = False
      ' This form may cause problems when shown when the parent application is first opening
      Me.Hide()
      Application.DoEvents()

   End Sub

   Private Sub F_About_Load( _
              ByVal sender As System.Object, _
              ByVal e As System.EventArgs) _
              Handles MyBase.Load

      ' Show the product and its version.
      Dim oAppInfo As ApplicationServices.AssemblyInfo = My.Application.Info
      Me.lblProduct.Text = oAppInfo.Title & " (" & oAppInfo.Version.ToString & ")"
      ' Initialize all of the text displayed on the About Box.
      Me.lblCopyright.Text = (oAppInfo.Copyright & " All rights reserved.")
      oAppInfo = Nothing

   End Sub

   Private Sub F_About_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

      ' Opacity 100% displays the form
      Me.Opacity = 100
      Me.Visible = True
      Application.DoEvents()
      MyBase.Show()
   End Sub

   Private Sub pic2GS_Click(sender As Object, e As EventArgs)
      Dim v As New C_OpenWebsite("https://www.vendor.example")
   End Sub

   Private Sub picCancel_Click(sender As Object, e As EventArgs) Handles picCancel.Click
      Me.Close()
   End Sub
End Class
