''' <summary>
''' Adds no members or behavior to the FSplash class in this body.
''' </summary>
Public Class FSplash

End Class
