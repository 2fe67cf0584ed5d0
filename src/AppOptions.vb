''' <summary>
''' Holds option values that the main form's handlers write as their controls change.
''' </summary>
Friend Module AppOptions

    Friend FirstValue As UInteger
    Friend SecondOption As Boolean
    Friend ThirdValue As Integer

End Module
