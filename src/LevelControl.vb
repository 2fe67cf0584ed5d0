''' <summary>
''' Stores the level, which SetLevel overwrites with any value and no range check.
''' </summary>
Friend Module LevelControl

    Friend Level As Integer

    Friend Sub SetLevel(ByVal value As Integer)
        Level = value
    End Sub

End Module
