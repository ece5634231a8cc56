Partial Class frmOptions
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents rdOpt2 As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents rdOpt As System.Windows.Forms.RadioButton
    Friend WithEvents hlpHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents cboCategories As System.Windows.Forms.ComboBox
    Friend WithEvents tbMain As System.Windows.Forms.TabControl
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOptions))
        Me.tbMain = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cboCategories = New System.Windows.Forms.ComboBox()
        Me.rdOpt2 = New System.Windows.Forms.RadioButton()
        Me.rdOpt = New System.Windows.Forms.RadioButton()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.hlpHelp = New System.Windows.Forms.HelpProvider()
        Me.tbMain.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbMain
        '
        Me.tbMain.Anchor = (CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
        Me.tbMain.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage1})
        Me.tbMain.Location = New System.Drawing.Point(8, 8)
        Me.tbMain.Name = "tbMain"
        Me.tbMain.SelectedIndex = 0
        Me.tbMain.Size = New System.Drawing.Size(330, 88)
        Me.tbMain.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.cboCategories, Me.rdOpt2, Me.rdOpt})
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(322, 62)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Start up"
        '
        'cboCategories
        '
        Me.cboCategories.Location = New System.Drawing.Point(152, 32)
        Me.cboCategories.Name = "cboCategories"
        Me.cboCategories.Size = New System.Drawing.Size(160, 21)
        Me.cboCategories.TabIndex = 6
        '
        'rdOpt2
        '
        Me.rdOpt2.Location = New System.Drawing.Point(16, 32)
        Me.rdOpt2.Name = "rdOpt2"
        Me.rdOpt2.Size = New System.Drawing.Size(136, 24)
        Me.rdOpt2.TabIndex = 5
        Me.rdOpt2.Text = "Show data on Start up"
        '
        'rdOpt
        '
        Me.rdOpt.Location = New System.Drawing.Point(16, 8)
        Me.rdOpt.Name = "rdOpt"
        Me.rdOpt.Size = New System.Drawing.Size(208, 24)
        Me.rdOpt.TabIndex = 1
        Me.rdOpt.Text = "Start up with no data (default)"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(24, 104)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(112, 104)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(248, 104)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.TabIndex = 3
        Me.btnApply.Text = "Apply"
        '
        'hlpHelp
        '
        Me.hlpHelp.HelpNamespace = "SNHelp.chm"
        '
        'frmOptions
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(346, 136)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnApply, Me.btnCancel, Me.btnOK, Me.tbMain})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.hlpHelp.SetHelpKeyword(Me, "Options.htm")
        Me.hlpHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.hlpHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Serial Number Application Options"
        Me.tbMain.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
