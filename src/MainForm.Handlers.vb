' Main window of a Windows Forms app: the constructor hands some of its controls to AppLog,
' ProgressReporter and FileImporter, and the event handlers pass user input on to those helpers,
' AppOptions and LevelControl. Opening a file runs a fixed sequence on the UI thread: log, report
' progress, clear the item list, report again, import into that list, finish, then switch to the
' items tab. Option controls write into AppOptions as soon as they change, and the level track bar
' updates its label and LevelControl together.
Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach to these controls, and re-attaches them
    ''' whenever a field is given a new control.
    ''' </summary>
    Friend WithEvents statusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents statusLabelMain As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tabControlMain As System.Windows.Forms.TabControl
    Friend WithEvents openFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents layoutPanelMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents layoutPanelSecond As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents buttonFirst As System.Windows.Forms.Button
    Friend WithEvents buttonSecond As System.Windows.Forms.Button
    Friend WithEvents buttonThird As System.Windows.Forms.Button
    Friend WithEvents buttonFourth As System.Windows.Forms.Button
    Friend WithEvents splitContainerMain As System.Windows.Forms.SplitContainer
    Friend WithEvents tabPageLog As System.Windows.Forms.TabPage
    Friend WithEvents tabPageTwo As System.Windows.Forms.TabPage
    Friend WithEvents tabPageThree As System.Windows.Forms.TabPage
    Friend WithEvents tabPageFour As System.Windows.Forms.TabPage
    Friend WithEvents layoutPanelOptions As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents groupBoxOne As System.Windows.Forms.GroupBox
    Friend WithEvents layoutPanelThree As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents buttonFifth As System.Windows.Forms.Button
    Friend WithEvents buttonSixth As System.Windows.Forms.Button
    Friend WithEvents buttonSeventh As System.Windows.Forms.Button
    Friend WithEvents groupBoxTwo As System.Windows.Forms.GroupBox
    Friend WithEvents layoutPanelFour As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents buttonEighth As System.Windows.Forms.Button
    Friend WithEvents buttonOpenFile As System.Windows.Forms.Button
    Friend WithEvents layoutPanelFive As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents listViewFiles As System.Windows.Forms.ListView
    Friend WithEvents buttonNinth As System.Windows.Forms.Button
    Friend WithEvents richTextBoxLog As System.Windows.Forms.RichTextBox
    Friend WithEvents listViewItems As System.Windows.Forms.ListView
    Friend WithEvents tabPageFive As System.Windows.Forms.TabPage
    Friend WithEvents layoutPanelSix As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents groupBoxThree As System.Windows.Forms.GroupBox
    Friend WithEvents layoutPanelSeven As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents groupBoxFour As System.Windows.Forms.GroupBox
    Friend WithEvents layoutPanelEight As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents groupBoxFive As System.Windows.Forms.GroupBox
    Friend WithEvents progressBarMain As System.Windows.Forms.ProgressBar
    Friend WithEvents tabPageOptions As System.Windows.Forms.TabPage
    Friend WithEvents layoutPanelNine As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents groupBoxSix As System.Windows.Forms.GroupBox
    Friend WithEvents layoutPanelTen As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents labelOne As System.Windows.Forms.Label
    Friend WithEvents labelTwo As System.Windows.Forms.Label
    Friend WithEvents labelThree As System.Windows.Forms.Label
    Friend WithEvents checkBoxOne As System.Windows.Forms.CheckBox
    Friend WithEvents checkBoxTwo As System.Windows.Forms.CheckBox
    Friend WithEvents buttonTenth As System.Windows.Forms.Button
    Friend WithEvents domainUpDownOne As System.Windows.Forms.DomainUpDown
    Friend WithEvents domainUpDownTwo As System.Windows.Forms.DomainUpDown
    Friend WithEvents domainUpDownThree As System.Windows.Forms.DomainUpDown
    Friend WithEvents groupBoxSeven As System.Windows.Forms.GroupBox
    Friend WithEvents layoutPanelEleven As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents trackBarLevel As System.Windows.Forms.TrackBar
    Friend WithEvents trackBarSecond As System.Windows.Forms.TrackBar
    Friend WithEvents labelFour As System.Windows.Forms.Label
    Friend WithEvents labelFive As System.Windows.Forms.Label
    Friend WithEvents labelLevel As System.Windows.Forms.Label
    Friend WithEvents labelSeven As System.Windows.Forms.Label
    Friend WithEvents buttonEleventh As System.Windows.Forms.Button
    Friend WithEvents labelEight As System.Windows.Forms.Label
    Friend WithEvents tabPageItems As System.Windows.Forms.TabPage
    Friend WithEvents layoutPanelTwelve As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents labelNine As System.Windows.Forms.Label
    Friend WithEvents buttonTwelfth As System.Windows.Forms.Button
    Friend WithEvents tabPageFolder As System.Windows.Forms.TabPage
    Friend WithEvents layoutPanelThirteen As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents groupBoxEight As System.Windows.Forms.GroupBox
    Friend WithEvents labelTen As System.Windows.Forms.Label
    Friend WithEvents groupBoxNine As System.Windows.Forms.GroupBox
    Friend WithEvents layoutPanelFourteen As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents textBoxFolder As System.Windows.Forms.TextBox
    Friend WithEvents buttonBrowseFolder As System.Windows.Forms.Button
    Friend WithEvents comboBoxMain As System.Windows.Forms.ComboBox
    Friend WithEvents buttonThirteenth As System.Windows.Forms.Button
    Friend WithEvents buttonFourteenth As System.Windows.Forms.Button
    Friend WithEvents tabPageNine As System.Windows.Forms.TabPage
    Friend WithEvents layoutPanelFifteen As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents groupBoxTen As System.Windows.Forms.GroupBox
    Friend WithEvents layoutPanelSixteen As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents textBoxTwo As System.Windows.Forms.TextBox
    Friend WithEvents checkBoxThree As System.Windows.Forms.CheckBox
    Friend WithEvents checkBoxFour As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' The helper assignments read control fields, so they must follow InitializeComponent; before
    ''' any assignment a reference field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AppLog.Target = richTextBoxLog
        ProgressReporter.StatusLabel = statusLabelMain
        ProgressReporter.ProgressBar = progressBarMain
        FileImporter.Target = listViewItems
    End Sub

    ''' <summary>
    ''' Only the imported-items list is cleared; the file list and the log text are kept.
    ''' </summary>
    Private Sub ResetView()
        listViewItems.Items.Clear()
    End Sub

    ''' <summary>
    ''' Selecting the tab by page object makes the chosen page visible, as if the user had clicked
    ''' its tab.
    ''' </summary>
    Private Sub SelectTab(ByVal page As System.Windows.Forms.TabPage)
        tabControlMain.SelectedTab = page
    End Sub

    ''' <summary>
    ''' Nothing happens unless the dialog returns OK, so a cancelled dialog writes no log line and
    ''' changes no list.
    ''' </summary>
    Private Sub buttonOpenFile_Click(sender As Object, e As EventArgs) Handles buttonOpenFile.Click
        If openFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            AppLog.Write(ResourceText.GetString(581677976))
            ProgressReporter.Report(ResourceText.GetString(581677961))
            ' Clearing comes before Import, whose target was set to listViewItems in New, so the
            ' list starts empty for each opened file.
            ResetView()
            ProgressReporter.Report(ResourceText.GetString(581678071))
            ' Import runs synchronously in this handler, and there is no Try block, so if it
            ' throws, Finish and the tab switch are skipped.
            FileImporter.Import(openFileDialog.FileName)
            ProgressReporter.Finish()
            SelectTab(tabPageItems)
        End If
    End Sub

    ''' <summary>
    ''' The option follows the box state immediately, with no separate apply step.
    ''' </summary>
    Private Sub checkBoxTwo_CheckedChanged(sender As Object, e As EventArgs) Handles checkBoxTwo.CheckedChanged
        AppOptions.SecondOption = checkBoxTwo.Checked
    End Sub

    Private Sub domainUpDownOne_SelectedItemChanged(sender As Object, e As EventArgs) Handles domainUpDownOne.SelectedItemChanged
        ' The text is parsed as a signed Integer first, then converted to UInteger: "5" gives 5,
        ' while "-1" passes CInt but CUInt throws OverflowException, and empty or non-numeric text
        ' throws InvalidCastException.
        AppOptions.FirstValue = CUInt(CInt(domainUpDownOne.Text))
    End Sub

    Private Sub domainUpDownThree_SelectedItemChanged(sender As Object, e As EventArgs) Handles domainUpDownThree.SelectedItemChanged
        ' Unlike FirstValue, this stays signed, so "-3" is stored as -3; text such as "2.5" is
        ' rounded by CInt to the even value 2.
        AppOptions.ThirdValue = CInt(domainUpDownThree.Text)
    End Sub

    Private Sub trackBarLevel_ValueChanged(sender As Object, e As EventArgs) Handles trackBarLevel.ValueChanged
        ' The label shows the raw track bar value followed by a resource string, so a value of 7
        ' displays "7" and that suffix.
        labelLevel.Text = trackBarLevel.Value.ToString() & ResourceText.GetString(581678999)
        ' ValueChanged also fires when code sets Value, so LevelControl is told of every change,
        ' not only drags by the user.
        LevelControl.SetLevel(trackBarLevel.Value)
    End Sub

    Private Sub buttonBrowseFolder_Click(sender As Object, e As EventArgs) Handles buttonBrowseFolder.Click
        ' A new dialog is made on each click and disposed at the end, opening at the path
        ' currently typed in the text box.
        Dim folderDialog As New System.Windows.Forms.FolderBrowserDialog()
        folderDialog.SelectedPath = textBoxFolder.Text
        If folderDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Only an OK result replaces the text box contents; cancelling leaves the typed path
            ' unchanged.
            textBoxFolder.Text = folderDialog.SelectedPath
        End If
        folderDialog.Dispose()
    End Sub
End Class
