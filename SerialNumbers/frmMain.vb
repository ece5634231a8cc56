''' <summary>
''' Main window that lists stored serial numbers by category or by search text, and opens dialogs to
''' add, edit, delete and maintain them. Each query creates a new SerialsDB object for the Access
''' store and passes the resulting DataView to FillList. strLastDV remembers which query ran, so
''' ReFillList can repeat it after a dialog changes the data. intCategories ties combo positions to
''' category IDs and must be rebuilt by FillCategories whenever categories change. mblnRecordsExist,
''' set by FillList, gates the edit, delete and copy actions, which read the AppID and serial from
''' the focused row's sub-items.
''' </summary>
Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Private Member Variable Declarations"

    Private objSerials As SerialsDB.SerialsDB

    ''' <summary>
    ''' Maps each combo index to its CatID. Slot 0 belongs to "&lt; ALL &gt;" and holds 0, so
    ''' category N sits at N+1. FillCategories sizes it to the categories it loads.
    ''' </summary>
    Private intCategories As Array = Array.CreateInstance(GetType(Short), 50)
    ''' <summary>
    ''' Records the last query so ReFillList can run it again: "sf" plus the search text, or "fc"
    ''' plus a CatID such as "fc7". It stays empty until the first category pick or search.
    ''' </summary>
    Private strLastDV As String = ""

    ''' <summary>
    ''' True only when FillList loaded real rows. The placeholder row has no sub-items, so actions
    ''' that read sub-item 3 check this first.
    ''' </summary>
    Private mblnRecordsExist As Boolean = False

#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Single-threaded apartment mode is needed for the clipboard and the common dialogs used by
    ''' this form.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        Application.Run(New frmMain())
    End Sub

    Private Sub lsvNumbers_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvNumbers.DoubleClick
        'only display the number if the DB says they exist
        If mblnRecordsExist = False Then Exit Sub

        ' Sub-item 3 holds the AppID column written by FillList, so the edit dialog opens on that
        ' record, and the list is reloaded afterwards to show any change.
        Dim frm As New frmEdit(CInt(lsvNumbers.FocusedItem.SubItems(3).Text))

        frm.ShowDialog(Me)
        ReFillList()
    End Sub

    Private Sub lsvNumbers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvNumbers.Click
        ' Selection-dependent actions are enabled only when a click lands on real rows; FillList
        ' and leaving the list turn them off again.
        If mblnRecordsExist = True Then
            mnuEditSN.Enabled = True
            mnuDeleteSN.Enabled = True
            mnuCopy.Enabled = True
            ctmEditSN.Enabled = True
            ctmDeleteSN.Enabled = True
            ctmCopy.Enabled = True
        End If
    End Sub

    Private Sub lsvNumbers_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvNumbers.Leave
        mnuEditSN.Enabled = False
        mnuDeleteSN.Enabled = False
        mnuCopy.Enabled = False
        ctmEditSN.Enabled = False
        ctmDeleteSN.Enabled = False
        ctmCopy.Enabled = False
    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click

        Me.Close()

    End Sub

    Private Sub mnuAboutSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAboutSN.Click

        Dim frm As New frmAbout

        frm.ShowDialog()

    End Sub

    Private Sub mnuAddSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddSN.Click, ctmAddSN.Click

        Dim frm As New frmEdit

        frm.ShowDialog(Me)
        ' ReFillList does nothing until a category or search has been run, so a record added
        ' before then does not appear yet.
        ReFillList()

    End Sub

    Private Sub mnuBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBackup.Click

        dlgBackup.Title = "Serial Numbers Backup Data"
        ' Picking the database itself as the target leaves it as it is.
        If dlgBackup.ShowDialog = Windows.Forms.DialogResult.OK AndAlso String.Compare(IO.Path.GetFullPath(dlgBackup.FileName), IO.Path.GetFullPath("serialnumbers.snd"), True) <> 0 Then
            Dim strName As String = dlgBackup.FileName

            ' File.Copy does not overwrite by default, so an existing target is deleted first.
            If IO.File.Exists(strName) = True Then
                IO.File.Delete(strName)
            End If
            IO.File.Copy("serialnumbers.snd", strName)
        End If

    End Sub

    Private Sub mnuRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRestore.Click

        If MsgBox("You are about to restore your data, are you sure you want to overwrite your existing data?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, "Data Restore") = MsgBoxResult.No Then
            Exit Sub
        End If

        dlgBackup.Title = "Serial Numbers Restore Data"
        ' The restore reuses the save dialog, and the file picked here is the source, which is
        ' expected to exist. Picking the database itself leaves it as it is.
        dlgBackup.OverwritePrompt = False
        If dlgBackup.ShowDialog = Windows.Forms.DialogResult.OK AndAlso String.Compare(IO.Path.GetFullPath(dlgBackup.FileName), IO.Path.GetFullPath("SerialNumbers.snd"), True) <> 0 Then
            Dim strName As String = dlgBackup.FileName, strDestname As String

            strDestname = "SerialNumbers.snd"
            If IO.File.Exists(strDestname) = True Then
                IO.File.Delete(strDestname)
            End If
            IO.File.Copy(strName, strDestname)
        End If
        ' Categories and the list are reloaded whether or not a file was copied, since restored
        ' data may hold different categories and records.
        FillCategories()
        cboCategories.SelectedText = ""
        ReFillList()

    End Sub

    Private Sub mnuEditSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditSN.Click, ctmEditSN.Click

        Dim frm As New frmEdit(CInt(lsvNumbers.FocusedItem.SubItems(3).Text))

        frm.ShowDialog(Me)
        ReFillList()

    End Sub

    Private Sub mnuDeleteSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteSN.Click, ctmDeleteSN.Click

        If MsgBox("You are about to delete the selected Serial Number, are you sure?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, "Confirm Delete") = MsgBoxResult.No Then Exit Sub

        Dim DB As New SerialsDB.SerialsDB(SerialsDB.SerialsDB.DBType.Access)
        ' Deletes by the AppID in sub-item 3, then reruns the last query so the row disappears.
        DB.Delete(CInt(lsvNumbers.FocusedItem.SubItems(3).Text))

        ReFillList()

    End Sub

    Private Sub mnuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy.Click, ctmCopy.Click

        ' Sub-item 2 is the SerialNum column, so only the serial text reaches the clipboard.
        Clipboard.SetDataObject(lsvNumbers.FocusedItem.SubItems(2).Text)

    End Sub

    Private Sub mnuMaintCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMaintCat.Click

        Dim frm As New frmCategories

        frm.ShowDialog(Me)
        ' Rebuilds the combo and intCategories so combo indexes keep matching CatIDs after
        ' categories were added or removed.
        FillCategories()

    End Sub

    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click

        Dim frm As New frmOptions

        frm.ShowDialog()

    End Sub

    Private Sub mnuPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPurchase.Click

        System.Diagnostics.Process.Start("http://www.galleria.example/SerialNumbers/Purchase.aspx")

    End Sub

    Private Sub mnuEnterRegKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnterRegKey.Click

        Dim frm As New frmRegister

        frm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Appends one dashed block per call to LogFile.txt in the working directory. AppendText
    ''' creates the file if it is absent, and Close flushes the text to disk.
    ''' </summary>
    Public Sub LogError(ByVal Number As String, ByVal Source As String, ByVal Description As String, ByVal Routine As String)

        Dim fStream As IO.TextWriter
        Dim s As String

        s = "-------------------------------------------------------------" + vbCrLf + "Error Logged at: " + CStr(Now()) + vbTab + _
            "Routine: " + Routine + vbCrLf + "Error #: " + Number + vbTab + "Source: " + _
            Source + vbTab + "Description: " + Description + vbCrLf

        fStream = IO.File.AppendText("LogFile.txt")

        fStream.Write(s)
        fStream.Close()

    End Sub

    Private Sub FillCategories()

        Dim objDV As DataView
        Dim intCat As Short = 0

        cboCategories.Items.Clear()

        Dim objCat As New SerialsDB.SerialsDB(SerialsDB.SerialsDB.DBType.Access)

        objDV = objCat.GetCategories()

        'always add the all category first!
        cboCategories.Items.Add("< ALL >")
        ' Sized to the row count plus one so that slot 0 keeps the ALL entry. For example,
        ' categories with CatIDs 4 and 9 give {0, 4, 9}, matching the combo items ALL, first and
        ' second.
        intCategories = Array.CreateInstance(GetType(Short), objDV.Table.Rows.Count + 1)
        intCategories(0) = 0

        For intCat = 0 To objDV.Table.Rows.Count - 1
            cboCategories.Items.Add(objDV.Item(intCat).Item("Category"))
            intCategories(intCat + 1) = objDV.Item(intCat).Item("CatID")
        Next

        cboCategories.SelectedText = ""

    End Sub

    Private Sub FillList(ByVal SerialData As DataView)

        Dim intRow As Integer = 0

        lsvNumbers.Items.Clear()

        If SerialData.Count < 1 Then
            lsvNumbers.Items.Add("< There are no records to display >")
            mblnRecordsExist = False
        Else
            mblnRecordsExist = True
        End If

        For intRow = 0 To SerialData.Table.Rows.Count - 1

            ' Columns are added in a fixed order (Category, App, SerialNum, AppID), and the
            ' handlers that read sub-items 2 and 3 depend on it.
            Dim itmRow As ListViewItem = lsvNumbers.Items.Add(SerialData.Item(intRow).Item("Category"))
            itmRow.SubItems.Add(SerialData.Item(intRow).Item("App"))
            itmRow.SubItems.Add(SerialData.Item(intRow).Item("SerialNum"))
            itmRow.SubItems.Add(SerialData.Item(intRow).Item("AppID"))

        Next
        ' No row is focused after reloading, so the actions that need a selection start disabled.
        mnuEditSN.Enabled = False
        mnuDeleteSN.Enabled = False
        mnuCopy.Enabled = False
        ctmEditSN.Enabled = False
        ctmDeleteSN.Enabled = False
        ctmCopy.Enabled = False

    End Sub

    Private Sub ReFillList()

        Dim ObjDV As DataView
        Dim strFilter As String = ""
        Dim objDB As SerialsDB.SerialsDB

        ' Nothing has been queried yet, so there is no view to repeat.
        If strLastDV.Length < 1 Then Exit Sub

        objDB = New SerialsDB.SerialsDB(SerialsDB.SerialsDB.DBType.Access)
        Me.Cursor = Cursors.WaitCursor

        ' The first two characters pick the query. For example, "sfabc" reruns SearchFor("abc")
        ' and "fc7" reruns FilterByCategory(7).
        Select Case strLastDV.ToLower.Substring(0, 2)
            Case "sf"
                strFilter = strLastDV.Substring(2)
                ObjDV = objDB.SearchFor(strFilter)
            Case "fc"
                strFilter = strLastDV.Replace("fc", "")
                ObjDV = objDB.FilterByCategory(CInt(strFilter))
        End Select

        FillList(ObjDV)
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim frm As New frmSplash
        Dim intCatToSelect As Short

        ' The splash dialog is modal, so loading waits until it closes.
        frm.ShowDialog()

        Try
            FillCategories()
            cboCategories.Focus()

        Catch ex As Exception
            ' Any failure while reading categories is reported, logged through LogError, and the
            ' form is closed before any startup selection is attempted.
            MsgBox("There was an error loading the form.  Check the LogFile.txt for the error information", MsgBoxStyle.Critical, "Critical Failure")
            LogError(Err.Number, Err.Source, Err.Description, "Loading Form")
            Me.Close()
            Exit Sub

        End Try

        ' A value of -1 means no startup category. Otherwise the CatID is looked up in
        ' intCategories and its index selected, which raises SelectedIndexChanged and fills the
        ' list.
        intCatToSelect = GetStartupOption()
        If intCatToSelect <> -1 Then
            Dim intEach As Short

            ' A startup value of 0 matches "< ALL >" at index 0.
            For intEach = 0 To UBound(intCategories, 1)
                If intCategories(intEach) = intCatToSelect Then
                    cboCategories.SelectedIndex = intEach
                    cboCategories.Refresh()
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub cboCategories_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCategories.SelectedIndexChanged

        ' Index 0 maps to 0, the ALL entry, which runs an empty search and records "sf". Any other
        ' index gives its CatID and records "fc" plus that ID.
        Dim intCatToSearch As Short = intCategories(cboCategories.SelectedIndex)
        Dim objDV As DataView

        Me.Cursor = Cursors.WaitCursor

        Dim objDB As New SerialsDB.SerialsDB(SerialsDB.SerialsDB.DBType.Access)

        If intCatToSearch = 0 Then
            objDV = objDB.SearchFor("")
            strLastDV = "sf"
        Else
            objDV = objDB.FilterByCategory(intCatToSearch)
            strLastDV = "fc" + CStr(intCatToSearch)
        End If
        FillList(objDV)
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        Me.Cursor = Cursors.WaitCursor

        Dim objSer As New SerialsDB.SerialsDB(SerialsDB.SerialsDB.DBType.Access)
        Dim objDV As DataView

        objDV = objSer.SearchFor(txtSearch.Text)
        ' The raw search text is stored after "sf" so ReFillList can repeat the same search.
        strLastDV = "sf" + txtSearch.Text
        FillList(objDV)
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub txtSearch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.Enter
        ' Selecting all the text on entry lets typing replace the previous search text.
        txtSearch.SelectAll()
    End Sub

    Private Sub mnuHelpHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpHelp.Click
        System.Diagnostics.Process.Start("SNHelp.chm")
    End Sub

End Class
