' WinForms under Mono is single-threaded: the tests that make forms run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test builds a MainForm, whose constructor points the shared modules at that form's
''' controls.
''' </summary>
Public Class MainFormTests

    <Fact>
    Public Sub WindowShowsWithItsFourPages()
        Using form As New MainForm()
            form.Show()
            Assert.True(form.Visible)
            ' Checks the tab order exactly, so adding or moving one of these pages breaks this
            ' test.
            Assert.Equal(New TabPage() {form.tabPageLog, form.tabPageOptions, form.tabPageItems, form.tabPageFolder},
                         form.tabControlMain.TabPages.Cast(Of TabPage)())
        End Using
    End Sub

    <Fact>
    Public Sub OpenFilePathLogsReportsAndListsTheLinesInOrder()
        Dim fileName As String = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(fileName, {"beta", "alpha", "gamma"})
        ' The module calls below reach this form's controls only because its constructor rebound
        ' the shared targets.
        Using form As New MainForm()
            AppLog.Write("opened")
            ProgressReporter.Report("reading")
            FileImporter.Import(fileName)
            ProgressReporter.Finish()
            Assert.Equal("opened", form.richTextBoxLog.Lines(0))
            Assert.Equal("reading", form.statusLabelMain.Text)
            ' Items keep the file's line order, not sorted order.
            Assert.Equal({"beta", "alpha", "gamma"}, form.listViewItems.Items.Cast(Of ListViewItem)().Select(Function(item) item.Text))
            ' Finish sets Value to Maximum whatever Report's step did.
            Assert.Equal(form.progressBarMain.Maximum, form.progressBarMain.Value)
        End Using
        IO.File.Delete(fileName)
    End Sub

    <Fact>
    Public Sub OptionsFollowTheirControls()
        Using form As New MainForm()
            ' Setting Checked in code raises CheckedChanged, which copies the value into
            ' AppOptions.
            form.checkBoxTwo.Checked = True
            Assert.True(AppOptions.SecondOption)
            ' Selecting an item raises SelectedItemChanged, whose handler parses the box's Text.
            form.domainUpDownOne.SelectedItem = "2"
            Assert.Equal(2UI, AppOptions.FirstValue)
            form.domainUpDownThree.SelectedItem = "-2"
            Assert.Equal(-2, AppOptions.ThirdValue)
        End Using
    End Sub

    <Fact>
    Public Sub SliderSetsLabelAndLevel()
        Using form As New MainForm()
            form.trackBarLevel.Value = 7
            ' ResourceText returns the id in brackets, so the value 7 is followed by
            ' "[581678999]".
            Assert.Equal("7[581678999]", form.labelLevel.Text)
            Assert.Equal(7, LevelControl.Level)
        End Using
    End Sub

End Class
