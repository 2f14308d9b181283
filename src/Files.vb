''' <summary>
''' Declares an empty Files class that has no members yet.
''' </summary>
Public Class Files

End Class
