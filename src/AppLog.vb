''' <summary>
''' Appends each text as a new line to Target, which must be set first.
''' </summary>
Friend Module AppLog

    Friend Target As System.Windows.Forms.RichTextBox

    Friend Sub Write(ByVal text As String)
        Target.AppendText(text & Environment.NewLine)
    End Sub

End Module
