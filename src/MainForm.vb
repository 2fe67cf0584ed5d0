Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

    'Erforderlich für den Windows Form-Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger treat this cleanup as non-user code, so it is skipped
    ''' when Just My Code is on.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Skip components when finalizing, since other managed objects may already be gone.
            If disposing AndAlso Not _components Is Nothing Then
                ' Disposing the container disposes each component added to it; controls in the
                ' form's Controls collection are released by the base call instead.
                _components.Dispose()
            End If
        Finally
            ' Base cleanup runs even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.statusStrip = New System.Windows.Forms.StatusStrip()
        Me.statusLabelMain = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tabControlMain = New System.Windows.Forms.TabControl()
        Me.tabPageLog = New System.Windows.Forms.TabPage()
        Me.buttonOpenFile = New System.Windows.Forms.Button()
        Me.progressBarMain = New System.Windows.Forms.ProgressBar()
        Me.richTextBoxLog = New System.Windows.Forms.RichTextBox()
        Me.tabPageOptions = New System.Windows.Forms.TabPage()
        Me.checkBoxTwo = New System.Windows.Forms.CheckBox()
        Me.domainUpDownOne = New System.Windows.Forms.DomainUpDown()
        Me.domainUpDownThree = New System.Windows.Forms.DomainUpDown()
        Me.trackBarLevel = New System.Windows.Forms.TrackBar()
        Me.labelLevel = New System.Windows.Forms.Label()
        Me.tabPageItems = New System.Windows.Forms.TabPage()
        Me.listViewItems = New System.Windows.Forms.ListView()
        Me.tabPageFolder = New System.Windows.Forms.TabPage()
        Me.textBoxFolder = New System.Windows.Forms.TextBox()
        Me.buttonBrowseFolder = New System.Windows.Forms.Button()
        Me.openFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'statusStrip
        '
        Me.statusStrip.Items.Add(Me.statusLabelMain)
        '
        'tabControlMain
        '
        Me.tabControlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabControlMain.Controls.Add(Me.tabPageLog)
        Me.tabControlMain.Controls.Add(Me.tabPageOptions)
        Me.tabControlMain.Controls.Add(Me.tabPageItems)
        Me.tabControlMain.Controls.Add(Me.tabPageFolder)
        '
        'tabPageLog
        '
        Me.tabPageLog.Text = "Log"
        Me.tabPageLog.Controls.Add(Me.richTextBoxLog)
        Me.tabPageLog.Controls.Add(Me.progressBarMain)
        Me.tabPageLog.Controls.Add(Me.buttonOpenFile)
        Me.buttonOpenFile.Dock = System.Windows.Forms.DockStyle.Top
        Me.buttonOpenFile.Text = "Open file..."
        Me.progressBarMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.richTextBoxLog.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'tabPageOptions
        '
        Me.tabPageOptions.Text = "Options"
        Me.tabPageOptions.Controls.Add(Me.labelLevel)
        Me.tabPageOptions.Controls.Add(Me.trackBarLevel)
        Me.tabPageOptions.Controls.Add(Me.domainUpDownThree)
        Me.tabPageOptions.Controls.Add(Me.domainUpDownOne)
        Me.tabPageOptions.Controls.Add(Me.checkBoxTwo)
        Me.checkBoxTwo.Dock = System.Windows.Forms.DockStyle.Top
        Me.checkBoxTwo.Text = "Option"
        Me.domainUpDownOne.Dock = System.Windows.Forms.DockStyle.Top
        Me.domainUpDownOne.ReadOnly = True
        Me.domainUpDownOne.Items.AddRange(New Object() {"3", "2", "1", "0"})
        Me.domainUpDownOne.SelectedIndex = 3
        Me.domainUpDownThree.Dock = System.Windows.Forms.DockStyle.Top
        Me.domainUpDownThree.ReadOnly = True
        Me.domainUpDownThree.Items.AddRange(New Object() {"2", "1", "0", "-1", "-2"})
        Me.domainUpDownThree.SelectedIndex = 2
        Me.trackBarLevel.Dock = System.Windows.Forms.DockStyle.Top
        Me.labelLevel.Dock = System.Windows.Forms.DockStyle.Top
        Me.labelLevel.Text = "Level"
        '
        'tabPageItems
        '
        Me.tabPageItems.Text = "Items"
        Me.tabPageItems.Controls.Add(Me.listViewItems)
        Me.listViewItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listViewItems.View = System.Windows.Forms.View.List
        '
        'tabPageFolder
        '
        Me.tabPageFolder.Text = "Folder"
        Me.tabPageFolder.Controls.Add(Me.buttonBrowseFolder)
        Me.tabPageFolder.Controls.Add(Me.textBoxFolder)
        Me.textBoxFolder.Dock = System.Windows.Forms.DockStyle.Top
        Me.buttonBrowseFolder.Dock = System.Windows.Forms.DockStyle.Top
        Me.buttonBrowseFolder.Text = "Browse..."
        '
        'MainForm
        '
        Me.ClientSize = New System.Drawing.Size(480, 360)
        Me.Controls.Add(Me.tabControlMain)
        Me.Controls.Add(Me.statusStrip)
        Me.Text = "MainForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
