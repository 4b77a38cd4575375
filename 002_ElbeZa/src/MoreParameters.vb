''' <summary>
''' Declares a class with no members, so it adds no behavior.
''' </summary>
Public Class MoreParameters

End Class
