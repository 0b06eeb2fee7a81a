''' <summary>
''' Declares a class whose body defines no members, fields or handlers.
''' </summary>
Public Class Checklist

End Class
