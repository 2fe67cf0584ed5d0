''' <summary>
''' Shows status text and steps the progress bar. Both controls must be assigned before Report or
''' Finish.
''' </summary>
Friend Module ProgressReporter

    Friend StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend ProgressBar As System.Windows.Forms.ProgressBar

    Friend Sub Report(ByVal text As String)
        StatusLabel.Text = text
        ProgressBar.PerformStep()
    End Sub

    Friend Sub Finish()
        ' Fills the bar no matter how many steps ran.
        ProgressBar.Value = ProgressBar.Maximum
    End Sub

End Module
