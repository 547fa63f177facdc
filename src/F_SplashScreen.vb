''' <summary>
''' Start-up splash showing the product and its version. It is shown modally and closes itself
''' when tmrClose ticks.
''' </summary>
Public Class F_SplashScreen

    Private Sub F_SplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Show the product and its version.
        Dim oAppInfo As ApplicationServices.AssemblyInfo = My.Application.Info
        Me.lblProduct.Text = oAppInfo.Title
        Me.lblVersion.Text = "Version " & oAppInfo.Version.ToString
        oAppInfo = Nothing

        tmrClose.Start()

    End Sub

    Private Sub tmrClose_Tick(sender As Object, e As EventArgs) Handles tmrClose.Tick
        tmrClose.Stop()
        Me.Close()
    End Sub
End Class
