Partial Class frmSplash
    Inherits System.Windows.Forms.Form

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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.lblTimer = New System.Windows.Forms.Label()
        Me.lblLinkToBuy = New System.Windows.Forms.LinkLabel()
        Me.tmrOpenIt = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 36)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Serial"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(112, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(168, 36)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Numbers"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(304, 20)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Personal Edition"
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(16, 80)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(304, 16)
        Me.lblVersion.TabIndex = 3
        '
        'lblCopyright
        '
        Me.lblCopyright.Location = New System.Drawing.Point(16, 100)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(304, 16)
        Me.lblCopyright.TabIndex = 4
        '
        'lblTimer
        '
        Me.lblTimer.Location = New System.Drawing.Point(16, 128)
        Me.lblTimer.Name = "lblTimer"
        Me.lblTimer.Size = New System.Drawing.Size(304, 16)
        Me.lblTimer.TabIndex = 5
        '
        'lblLinkToBuy
        '
        Me.lblLinkToBuy.Location = New System.Drawing.Point(16, 152)
        Me.lblLinkToBuy.Name = "lblLinkToBuy"
        Me.lblLinkToBuy.Size = New System.Drawing.Size(304, 16)
        Me.lblLinkToBuy.TabIndex = 6
        Me.lblLinkToBuy.TabStop = True
        Me.lblLinkToBuy.Text = "Click Here to register your copy for only $9.95"
        Me.lblLinkToBuy.Visible = False
        '
        'tmrOpenIt
        '
        Me.tmrOpenIt.Interval = 1000
        '
        'frmSplash
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(336, 184)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblLinkToBuy, Me.lblTimer, Me.lblCopyright, Me.lblVersion, Me.Label3, Me.Label4, Me.Label1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSplash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Serial Numbers"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblTimer As System.Windows.Forms.Label
    Friend WithEvents lblLinkToBuy As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents tmrOpenIt As System.Windows.Forms.Timer
End Class
