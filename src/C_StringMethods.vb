Public Class C_StringMethods
End Class
