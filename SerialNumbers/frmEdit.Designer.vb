Partial Class frmEdit
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents cboCategories As System.Windows.Forms.ComboBox
	Friend WithEvents lblCatError As System.Windows.Forms.Label
	Friend WithEvents lblAppError As System.Windows.Forms.Label
	Friend WithEvents lblCategory As System.Windows.Forms.Label
	Friend WithEvents lblSerNumError As System.Windows.Forms.Label
	Friend WithEvents lblApplication As System.Windows.Forms.Label
	Friend WithEvents lblSerialNumber As System.Windows.Forms.Label
	Friend WithEvents btnSaveClose As System.Windows.Forms.Button
	Friend WithEvents txtSerialNumber As System.Windows.Forms.TextBox
	Friend WithEvents btnSave As System.Windows.Forms.Button
	Friend WithEvents txtApplication As System.Windows.Forms.TextBox
	Friend WithEvents hlpHelp As System.Windows.Forms.HelpProvider
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmEdit))
        Me.cboCategories = New System.Windows.Forms.ComboBox()
        Me.txtApplication = New System.Windows.Forms.TextBox()
        Me.txtSerialNumber = New System.Windows.Forms.TextBox()
        Me.btnSaveClose = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblCategory = New System.Windows.Forms.Label()
        Me.lblApplication = New System.Windows.Forms.Label()
        Me.lblSerialNumber = New System.Windows.Forms.Label()
        Me.lblCatError = New System.Windows.Forms.Label()
        Me.lblAppError = New System.Windows.Forms.Label()
        Me.lblSerNumError = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.hlpHelp = New System.Windows.Forms.HelpProvider()
        Me.SuspendLayout()
        '
        'cboCategories
        '
        Me.cboCategories.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategories.Location = New System.Drawing.Point(24, 16)
        Me.cboCategories.Name = "cboCategories"
        Me.cboCategories.Size = New System.Drawing.Size(216, 21)
        Me.cboCategories.TabIndex = 0
        '
        'txtApplication
        '
        Me.txtApplication.Location = New System.Drawing.Point(24, 56)
        Me.txtApplication.MaxLength = 128
        Me.txtApplication.Name = "txtApplication"
        Me.txtApplication.Size = New System.Drawing.Size(312, 20)
        Me.txtApplication.TabIndex = 1
        Me.txtApplication.Text = ""
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.Location = New System.Drawing.Point(24, 96)
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.Size = New System.Drawing.Size(312, 20)
        Me.txtSerialNumber.TabIndex = 2
        Me.txtSerialNumber.Text = ""
        '
        'btnSaveClose
        '
        Me.btnSaveClose.Location = New System.Drawing.Point(120, 120)
        Me.btnSaveClose.Name = "btnSaveClose"
        Me.btnSaveClose.Size = New System.Drawing.Size(112, 23)
        Me.btnSaveClose.TabIndex = 4
        Me.btnSaveClose.Text = "Sa&ve and Close"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(256, 120)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "&Cancel"
        '
        'lblCategory
        '
        Me.lblCategory.Location = New System.Drawing.Point(24, 0)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(216, 16)
        Me.lblCategory.TabIndex = 5
        Me.lblCategory.Text = "Categories"
        '
        'lblApplication
        '
        Me.lblApplication.Location = New System.Drawing.Point(24, 40)
        Me.lblApplication.Name = "lblApplication"
        Me.lblApplication.Size = New System.Drawing.Size(168, 16)
        Me.lblApplication.TabIndex = 6
        Me.lblApplication.Text = "Application Name"
        '
        'lblSerialNumber
        '
        Me.lblSerialNumber.Location = New System.Drawing.Point(24, 80)
        Me.lblSerialNumber.Name = "lblSerialNumber"
        Me.lblSerialNumber.Size = New System.Drawing.Size(176, 16)
        Me.lblSerialNumber.TabIndex = 7
        Me.lblSerialNumber.Text = "Serial Number"
        '
        'lblCatError
        '
        Me.lblCatError.Font = New System.Drawing.Font("Modern No. 20", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCatError.ForeColor = System.Drawing.Color.Red
        Me.lblCatError.Location = New System.Drawing.Point(8, 16)
        Me.lblCatError.Name = "lblCatError"
        Me.lblCatError.Size = New System.Drawing.Size(16, 23)
        Me.lblCatError.TabIndex = 8
        Me.lblCatError.Text = "*"
        Me.lblCatError.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCatError.Visible = False
        '
        'lblAppError
        '
        Me.lblAppError.Font = New System.Drawing.Font("Modern No. 20", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAppError.ForeColor = System.Drawing.Color.Red
        Me.lblAppError.Location = New System.Drawing.Point(8, 56)
        Me.lblAppError.Name = "lblAppError"
        Me.lblAppError.Size = New System.Drawing.Size(16, 23)
        Me.lblAppError.TabIndex = 9
        Me.lblAppError.Text = "*"
        Me.lblAppError.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAppError.Visible = False
        '
        'lblSerNumError
        '
        Me.lblSerNumError.Font = New System.Drawing.Font("Modern No. 20", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSerNumError.ForeColor = System.Drawing.Color.Red
        Me.lblSerNumError.Location = New System.Drawing.Point(8, 96)
        Me.lblSerNumError.Name = "lblSerNumError"
        Me.lblSerNumError.Size = New System.Drawing.Size(16, 23)
        Me.lblSerNumError.TabIndex = 10
        Me.lblSerNumError.Text = "*"
        Me.lblSerNumError.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSerNumError.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(32, 120)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(64, 23)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "&Save"
        '
        'hlpHelp
        '
        Me.hlpHelp.HelpNamespace = "SNHelp.chm"
        '
        'frmEdit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(354, 152)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnSave, Me.lblSerNumError, Me.lblAppError, Me.lblCatError, Me.lblSerialNumber, Me.lblApplication, Me.lblCategory, Me.btnCancel, Me.btnSaveClose, Me.txtSerialNumber, Me.txtApplication, Me.cboCategories})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.hlpHelp.SetHelpKeyword(Me, "Howtos.htm")
        Me.hlpHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEdit"
        Me.hlpHelp.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add / Edit"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
