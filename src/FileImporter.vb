Friend Module FileImporter

    Friend Target As System.Windows.Forms.ListView

    ' One item a line, in the file's order.
    Friend Sub Import(ByVal fileName As String)
        For Each line As String In System.IO.File.ReadAllLines(fileName)
            Target.Items.Add(line)
        Next
    End Sub

End Module
