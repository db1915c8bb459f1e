''' <summary>
''' Declares a class with no members, state or behaviour of its own.
''' </summary>
Public Class SplitMerge
End Class
