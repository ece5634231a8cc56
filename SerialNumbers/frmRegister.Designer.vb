Option Strict On
Partial Class frmRegister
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
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents hlpHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents lblLinkToBuy As System.Windows.Forms.LinkLabel
    Friend WithEvents txtKey As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRegister))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtKey = New System.Windows.Forms.TextBox()
        Me.lblLinkToBuy = New System.Windows.Forms.LinkLabel()
        Me.hlpHelp = New System.Windows.Forms.HelpProvider()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(272, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Please enter your registration key"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(48, 56)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "&OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(160, 56)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        '
        'txtKey
        '
        Me.txtKey.Location = New System.Drawing.Point(0, 24)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(280, 20)
        Me.txtKey.TabIndex = 0
        Me.txtKey.Text = ""
        '
        'lblLinkToBuy
        '
        Me.lblLinkToBuy.BackColor = System.Drawing.Color.Transparent
        Me.lblLinkToBuy.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLinkToBuy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinkToBuy.Location = New System.Drawing.Point(8, 88)
        Me.lblLinkToBuy.Name = "lblLinkToBuy"
        Me.lblLinkToBuy.Size = New System.Drawing.Size(264, 16)
        Me.lblLinkToBuy.TabIndex = 11
        Me.lblLinkToBuy.TabStop = True
        Me.lblLinkToBuy.Text = "Click Here to register your copy for only $9.95"
        Me.lblLinkToBuy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'hlpHelp
        '
        Me.hlpHelp.HelpNamespace = "SNHelp.chm"
        '
        'frmRegister
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(282, 112)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblLinkToBuy, Me.txtKey, Me.btnCancel, Me.btnOk, Me.Label1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.hlpHelp.SetHelpKeyword(Me, "RegEnter.htm")
        Me.hlpHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRegister"
        Me.hlpHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enter Registration Key"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
