Partial Class frmMain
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.lsvNumbers = New System.Windows.Forms.ListView()
        Me.hdrCategory = New System.Windows.Forms.ColumnHeader()
        Me.hdrSoftware = New System.Windows.Forms.ColumnHeader()
        Me.hdrNumber = New System.Windows.Forms.ColumnHeader()
        Me.ctmPopUp = New System.Windows.Forms.ContextMenu()
        Me.ctmCut = New System.Windows.Forms.MenuItem()
        Me.ctmCopy = New System.Windows.Forms.MenuItem()
        Me.ctmPaste = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.ctmAddSN = New System.Windows.Forms.MenuItem()
        Me.ctmEditSN = New System.Windows.Forms.MenuItem()
        Me.ctmDeleteSN = New System.Windows.Forms.MenuItem()
        Me.cboCategories = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.mnuMain = New System.Windows.Forms.MainMenu()
        Me.mnuFile = New System.Windows.Forms.MenuItem()
        Me.mnuAddSN = New System.Windows.Forms.MenuItem()
        Me.mnuEditSN = New System.Windows.Forms.MenuItem()
        Me.mnuDeleteSN = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuMaintCat = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.mnuData = New System.Windows.Forms.MenuItem()
        Me.mnuBackup = New System.Windows.Forms.MenuItem()
        Me.mnuRestore = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuFileExit = New System.Windows.Forms.MenuItem()
        Me.mnuEdit = New System.Windows.Forms.MenuItem()
        Me.mnuCut = New System.Windows.Forms.MenuItem()
        Me.mnuCopy = New System.Windows.Forms.MenuItem()
        Me.mnuPaste = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuOptions = New System.Windows.Forms.MenuItem()
        Me.mnuHelp = New System.Windows.Forms.MenuItem()
        Me.mnuHelpHelp = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.mnuRegistration = New System.Windows.Forms.MenuItem()
        Me.mnuPurchase = New System.Windows.Forms.MenuItem()
        Me.mnuEnterRegKey = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.mnuAboutSN = New System.Windows.Forms.MenuItem()
        Me.dlgBackup = New System.Windows.Forms.SaveFileDialog()
        Me.hlpHelp = New System.Windows.Forms.HelpProvider()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lsvNumbers
        '
        Me.lsvNumbers.AllowColumnReorder = True
        Me.lsvNumbers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lsvNumbers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.hdrCategory, Me.hdrSoftware, Me.hdrNumber})
        Me.lsvNumbers.ContextMenu = Me.ctmPopUp
        Me.lsvNumbers.FullRowSelect = True
        Me.hlpHelp.SetHelpKeyword(Me.lsvNumbers, "")
        Me.hlpHelp.SetHelpNavigator(Me.lsvNumbers, System.Windows.Forms.HelpNavigator.Topic)
        Me.hlpHelp.SetHelpString(Me.lsvNumbers, "")
        Me.lsvNumbers.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lsvNumbers.LabelEdit = True
        Me.lsvNumbers.Location = New System.Drawing.Point(0, 56)
        Me.lsvNumbers.MultiSelect = False
        Me.lsvNumbers.Name = "lsvNumbers"
        Me.hlpHelp.SetShowHelp(Me.lsvNumbers, False)
        Me.lsvNumbers.Size = New System.Drawing.Size(600, 280)
        Me.lsvNumbers.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lsvNumbers.TabIndex = 0
        Me.lsvNumbers.View = System.Windows.Forms.View.Details
        '
        'hdrCategory
        '
        Me.hdrCategory.Text = "Category"
        Me.hdrCategory.Width = 180
        '
        'hdrSoftware
        '
        Me.hdrSoftware.Text = "Software Title"
        Me.hdrSoftware.Width = 220
        '
        'hdrNumber
        '
        Me.hdrNumber.Text = "Serial Number"
        Me.hdrNumber.Width = 160
        '
        'ctmPopUp
        '
        Me.ctmPopUp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctmCut, Me.ctmCopy, Me.ctmPaste, Me.MenuItem6, Me.ctmAddSN, Me.ctmEditSN, Me.ctmDeleteSN})
        '
        'ctmCut
        '
        Me.ctmCut.Enabled = False
        Me.ctmCut.Index = 0
        Me.ctmCut.Text = "Cu&t"
        '
        'ctmCopy
        '
        Me.ctmCopy.Enabled = False
        Me.ctmCopy.Index = 1
        Me.ctmCopy.Text = "&Copy"
        '
        'ctmPaste
        '
        Me.ctmPaste.Enabled = False
        Me.ctmPaste.Index = 2
        Me.ctmPaste.Text = "&Paste"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 3
        Me.MenuItem6.Text = "-"
        '
        'ctmAddSN
        '
        Me.ctmAddSN.Index = 4
        Me.ctmAddSN.Text = "&Add Serial Number"
        '
        'ctmEditSN
        '
        Me.ctmEditSN.Enabled = False
        Me.ctmEditSN.Index = 5
        Me.ctmEditSN.Text = "&Edit Selected Number"
        '
        'ctmDeleteSN
        '
        Me.ctmDeleteSN.Enabled = False
        Me.ctmDeleteSN.Index = 6
        Me.ctmDeleteSN.Text = "&Delete Selected Number"
        '
        'cboCategories
        '
        Me.cboCategories.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.hlpHelp.SetHelpKeyword(Me.cboCategories, "Filtering.htm")
        Me.hlpHelp.SetHelpNavigator(Me.cboCategories, System.Windows.Forms.HelpNavigator.Topic)
        Me.cboCategories.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboCategories.Location = New System.Drawing.Point(8, 24)
        Me.cboCategories.Name = "cboCategories"
        Me.hlpHelp.SetShowHelp(Me.cboCategories, True)
        Me.cboCategories.Size = New System.Drawing.Size(176, 21)
        Me.cboCategories.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Filter By:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnSearch, Me.txtSearch})
        Me.GroupBox1.Location = New System.Drawing.Point(192, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 48)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Search All Titles"
        '
        'btnSearch
        '
        Me.hlpHelp.SetHelpKeyword(Me.btnSearch, "Searching.htm")
        Me.hlpHelp.SetHelpNavigator(Me.btnSearch, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnSearch.Location = New System.Drawing.Point(280, 16)
        Me.btnSearch.Name = "btnSearch"
        Me.hlpHelp.SetShowHelp(Me.btnSearch, True)
        Me.btnSearch.Size = New System.Drawing.Size(96, 24)
        Me.btnSearch.TabIndex = 1
        Me.btnSearch.Text = "Search Now"
        '
        'txtSearch
        '
        Me.hlpHelp.SetHelpKeyword(Me.txtSearch, "Searching.htm")
        Me.hlpHelp.SetHelpNavigator(Me.txtSearch, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtSearch.Location = New System.Drawing.Point(8, 16)
        Me.txtSearch.Name = "txtSearch"
        Me.hlpHelp.SetShowHelp(Me.txtSearch, True)
        Me.txtSearch.Size = New System.Drawing.Size(264, 20)
        Me.txtSearch.TabIndex = 0
        Me.txtSearch.Text = ""
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.MenuItem2, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAddSN, Me.mnuEditSN, Me.mnuDeleteSN, Me.MenuItem1, Me.mnuMaintCat, Me.MenuItem4, Me.mnuData, Me.MenuItem3, Me.mnuFileExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuAddSN
        '
        Me.mnuAddSN.Index = 0
        Me.mnuAddSN.Shortcut = System.Windows.Forms.Shortcut.Ins
        Me.mnuAddSN.Text = "&Add Serial Number"
        '
        'mnuEditSN
        '
        Me.mnuEditSN.Enabled = False
        Me.mnuEditSN.Index = 1
        Me.mnuEditSN.Text = "&Edit Selected Number"
        '
        'mnuDeleteSN
        '
        Me.mnuDeleteSN.Enabled = False
        Me.mnuDeleteSN.Index = 2
        Me.mnuDeleteSN.Shortcut = System.Windows.Forms.Shortcut.Del
        Me.mnuDeleteSN.Text = "&Delete Selected Number"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 3
        Me.MenuItem1.Text = "-"
        '
        'mnuMaintCat
        '
        Me.mnuMaintCat.Index = 4
        Me.mnuMaintCat.Text = "&Maintain Categories ..."
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 5
        Me.MenuItem4.Text = "-"
        '
        'mnuData
        '
        Me.mnuData.Index = 6
        Me.mnuData.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuBackup, Me.mnuRestore})
        Me.mnuData.Text = "&Data"
        '
        'mnuBackup
        '
        Me.mnuBackup.Index = 0
        Me.mnuBackup.Text = "&Backup Data"
        '
        'mnuRestore
        '
        Me.mnuRestore.Index = 1
        Me.mnuRestore.Text = "&Restore Data"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 7
        Me.MenuItem3.Text = "-"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Index = 8
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCut, Me.mnuCopy, Me.mnuPaste})
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuCut
        '
        Me.mnuCut.Enabled = False
        Me.mnuCut.Index = 0
        Me.mnuCut.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.mnuCut.Text = "Cu&t"
        '
        'mnuCopy
        '
        Me.mnuCopy.Enabled = False
        Me.mnuCopy.Index = 1
        Me.mnuCopy.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.mnuCopy.Text = "&Copy"
        '
        'mnuPaste
        '
        Me.mnuPaste.Enabled = False
        Me.mnuPaste.Index = 2
        Me.mnuPaste.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.mnuPaste.Text = "&Paste"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 2
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOptions})
        Me.MenuItem2.Text = "&Tools"
        '
        'mnuOptions
        '
        Me.mnuOptions.Index = 0
        Me.mnuOptions.Text = "&Options..."
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 3
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpHelp, Me.MenuItem8, Me.mnuRegistration, Me.MenuItem5, Me.mnuAboutSN})
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpHelp
        '
        Me.mnuHelpHelp.Index = 0
        Me.mnuHelpHelp.Text = "Help..."
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 1
        Me.MenuItem8.Text = "-"
        '
        'mnuRegistration
        '
        Me.mnuRegistration.Index = 2
        Me.mnuRegistration.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPurchase, Me.mnuEnterRegKey})
        Me.mnuRegistration.Text = "&Registration"
        '
        'mnuPurchase
        '
        Me.mnuPurchase.Index = 0
        Me.mnuPurchase.Text = "&Purchase..."
        '
        'mnuEnterRegKey
        '
        Me.mnuEnterRegKey.Index = 1
        Me.mnuEnterRegKey.Text = "&Enter Registration Key..."
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 3
        Me.MenuItem5.Text = "-"
        '
        'mnuAboutSN
        '
        Me.mnuAboutSN.Index = 4
        Me.mnuAboutSN.Text = "&About Serial Numbers"
        '
        'dlgBackup
        '
        Me.dlgBackup.DefaultExt = "bkp"
        Me.dlgBackup.FileName = "SerialNumbers"
        Me.dlgBackup.Filter = "Serial Numbers Backup|SerialNumbers.bkp"
        Me.dlgBackup.RestoreDirectory = True
        Me.dlgBackup.Title = "Backup Serial Numbers Data"
        '
        'hlpHelp
        '
        Me.hlpHelp.HelpNamespace = "SNHelp.chm"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(602, 333)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox1, Me.Label1, Me.cboCategories, Me.lsvNumbers})
        Me.HelpButton = True
        Me.hlpHelp.SetHelpKeyword(Me, "")
        Me.hlpHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.hlpHelp.SetHelpString(Me, "")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mnuMain
        Me.MinimumSize = New System.Drawing.Size(610, 367)
        Me.Name = "frmMain"
        Me.hlpHelp.SetShowHelp(Me, True)
        Me.Text = "Serial Numbers (Personal Edition)"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents mnuEnterRegKey As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPurchase As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRegistration As System.Windows.Forms.MenuItem
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents cboCategories As System.Windows.Forms.ComboBox
    Friend WithEvents mnuMaintCat As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents lsvNumbers As System.Windows.Forms.ListView
    Friend WithEvents hdrCategory As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuHelpHelp As System.Windows.Forms.MenuItem
    Friend WithEvents hdrSoftware As System.Windows.Forms.ColumnHeader
    Friend WithEvents hdrNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents mnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents mnuData As System.Windows.Forms.MenuItem
    Friend WithEvents hlpHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents mnuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddSN As System.Windows.Forms.MenuItem
    Friend WithEvents ctmDeleteSN As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditSN As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDeleteSN As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ctmEditSN As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAboutSN As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents ctmAddSN As System.Windows.Forms.MenuItem
    Friend WithEvents dlgBackup As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuBackup As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRestore As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCut As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaste As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents ctmPaste As System.Windows.Forms.MenuItem
    Friend WithEvents ctmPopUp As System.Windows.Forms.ContextMenu
    Friend WithEvents ctmCut As System.Windows.Forms.MenuItem
    Friend WithEvents ctmCopy As System.Windows.Forms.MenuItem

End Class
