''' <summary>
''' Sets the global message text from the stored last-delete date, or says old info was never
''' deleted when no date is stored.
''' </summary>
Public Class C_SetOldInfoDeleteMsg

    Sub New()

        gtOldInfoDeleteMsg = "Old info "
        If LocalINIValues.OldInfoLastDeleteDate.Length <= 0 Then
            gtOldInfoDeleteMsg &= "has never been deleted"
            Exit Sub
        End If

        Dim oDates As New C_DateMethods
        gtOldInfoDeleteMsg &= "last deleted " & oDates.BuildDate(LocalINIValues.OldInfoLastDeleteDate)

    End Sub

End Class
