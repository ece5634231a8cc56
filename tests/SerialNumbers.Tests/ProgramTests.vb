Imports System.IO
Imports Xunit
Imports SerialNumbers

' One test for each job of the program, run through its own forms on the file database.
Public Class ProgramTests
    Inherits KeepsStoredSettings

    ''' <summary>
    ''' Created after UseFreshFolder has switched the working folder, so that every database call in
    ''' a test acts on that test's own empty database.
    ''' </summary>
    Private ReadOnly DB As SerialsDB.SerialsDB

    ''' <summary>
    ''' Every test starts in a new folder holding an empty SerialNumbers.snd, so a test's CatIDs and
    ''' AppIDs always count up from 1, and relative names such as SerialNumbers.snd and LogFile.txt
    ''' point into that folder.
    ''' </summary>
    Public Sub New()
        UseFreshFolder()
        DB = New SerialsDB.SerialsDB(SerialsDB.SerialsDB.DBType.Access)
    End Sub

    ''' <summary>
    ''' Office (CatID 1) holds Word (AppID 1), Games (CatID 2) holds Doom (AppID 2).
    ''' </summary>
    Private Sub AddOfficeAndGames()
        DB.AddNewCategory("Office")
        DB.AddNewCategory("Games")
        DB.AddNew("Word", "AAA-111", 1)
        DB.AddNew("Doom", "ID-1993", 2)
    End Sub

    ''' <summary>
    ''' Adds "Spare 01" to "Spare 50" (CatIDs 3 to 52 after AddOfficeAndGames), so that the category combos hold more than 50 items.
    ''' </summary>
    Private Sub AddFiftyCategories()
        ' The two-digit format keeps the names in number order when sorted by name: "Spare 01" to
        ' "Spare 50" come right after "Office" and before any later name such as "Tools" or
        ' "Work".
        For Number As Integer = 1 To 50
            DB.AddNewCategory("Spare " & Number.ToString("00"))
        Next
    End Sub

    Private Function Rows(ByVal Main As frmMain) As List(Of String)
        Dim Listed As New List(Of String)
        ' Cells are joined with "|", so a row reads Category|Application|Serial Number|AppID, for
        ' example "Games|Doom|ID-1993|2".
        For Each Row As ListViewItem In Main.lsvNumbers.Items
            Listed.Add(String.Join("|", Row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(Cell) Cell.Text)))
        Next
        Return Listed
    End Function

    Private Function MainWithList(ByVal ComboIndex As Integer) As frmMain
        Dim Main As New frmMain
        ' Reading Handle makes the list view create its window while the form stays hidden, and
        ' the assert checks that this happened.
        Assert.NotEqual(IntPtr.Zero, Main.lsvNumbers.Handle)
        Raise(Main, "FillCategories")
        ' Index 0 is "< ALL >" and the categories follow sorted by name, so with AddOfficeAndGames
        ' index 1 is Games and index 2 is Office. Setting the index is what fills the list view.
        Main.cboCategories.SelectedIndex = ComboIndex
        Return Main
    End Function

    <Fact>
    Public Sub StartCountsDownThenOpensWithTheStartupCategory()
        AddOfficeAndGames()
        SetTimer(10)
        ' 2 is the CatID of Games, so the main window should open on Games alone.
        saveStartupData(2)
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        Using Main As New frmMain
            ' Show returns only after the splash has counted down the stored 10 seconds, so the
            ' elapsed time must be at least about 9 seconds. The asserts also show that a start
            ' leaves the stored wait one second longer, 10 becoming 11.
            Main.Show()
            Assert.InRange(Watch.Elapsed.TotalSeconds, 9, 30)
            Assert.Equal(11S, GetTimer())
            Assert.Equal({"< ALL >", "Games", "Office"}, Main.cboCategories.Items.Cast(Of String))
            Assert.Equal({"Games|Doom|ID-1993|2"}, Rows(Main))
        End Using
    End Sub

    <Fact>
    Public Sub SplashShowsThePurchaseLinkAndCountsDownToZero()
        SetTimer(10)
        Dim LinkShown As Boolean
        Using Splash As New frmSplash, Look As New Timer With {.Interval = 1500}
            ' The splash is modal, so this timer reads the link's visibility on the same thread
            ' while the dialog is still counting, 1.5 seconds in.
            AddHandler Look.Tick, Sub()
                                      Look.Stop()
                                      LinkShown = Splash.lblLinkToBuy.Visible
                                  End Sub
            Look.Start()
            Splash.ShowDialog()
            Assert.True(LinkShown)
            ' Once ShowDialog has returned, the countdown label must show its final value of zero.
            Assert.Equal("This application will start in 0 seconds", Splash.lblTimer.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FilterListsOneCategory()
        AddOfficeAndGames()
        AddFiftyCategories()
        ' CatID 52 is "Spare 50", the last spare added. Solitaire becomes AppID 3, after Word and
        ' Doom.
        DB.AddNew("Solitaire", "S-50", 52)
        Using Main As frmMain = MainWithList(2)
            Assert.Equal({"Office|Word|AAA-111|1"}, Rows(Main))
            ' Index 52 lies past the first 50 categories: "< ALL >" at 0, Games at 1, Office at 2,
            ' then "Spare 01" at 3 up to "Spare 50" at 52.
            Main.cboCategories.SelectedIndex = 52
            Assert.Equal({"Spare 50|Solitaire|S-50|3"}, Rows(Main))
        End Using
    End Sub

    <Fact>
    Public Sub AllPutsEveryNumberOnItsOwnRow()
        AddOfficeAndGames()
        Using Main As frmMain = MainWithList(0)
            ' With "< ALL >" each number is its own row, ordered by category name.
            Assert.Equal({"Games|Doom|ID-1993|2", "Office|Word|AAA-111|1"}, Rows(Main))
        End Using
    End Sub

    <Fact>
    Public Sub SearchFindsTitlesContainingTheText()
        AddOfficeAndGames()
        Using Main As New frmMain
            ' "oo" occurs only in "Doom", so one row matches.
            Main.txtSearch.Text = "oo"
            Raise(Main, "btnSearch_Click")
            Assert.Equal({"Games|Doom|ID-1993|2"}, Rows(Main))
        End Using
    End Sub

    <Fact>
    Public Sub SaveAddsAndClearsThenSaveAndCloseCloses()
        AddOfficeAndGames()
        AddFiftyCategories()
        Using Edit As New frmEdit
            Edit.Show()
            ' The edit combo has no "< ALL >" item: Games is 0, Office is 1 and "Spare 50" is 51.
            Edit.cboCategories.SelectedIndex = 1
            Edit.txtApplication.Text = "Excel"
            Edit.txtSerialNumber.Text = "XL-1"
            Edit.btnSave.PerformClick()
            ' Save keeps the form open and clears the application and serial number boxes, ready
            ' for the next entry.
            Assert.True(Edit.Visible)
            Assert.Equal("", Edit.txtApplication.Text & Edit.txtSerialNumber.Text)
            Edit.cboCategories.SelectedIndex = 51
            Edit.txtApplication.Text = "Solitaire"
            Edit.txtSerialNumber.Text = "S-50"
            Edit.btnSave.PerformClick()
            Edit.cboCategories.SelectedIndex = 0
            Edit.txtApplication.Text = "Quake"
            Edit.txtSerialNumber.Text = "Q-2"
            Edit.btnSaveClose.PerformClick()
            Assert.True(Edit.IsDisposed)
        End Using
        Assert.Equal("XL-1", DB.SearchFor("Excel").Item(0)("SerialNum"))
        Assert.Equal("Games", DB.SearchFor("Quake").Item(0)("Category"))
        Assert.Equal("Spare 50", DB.SearchFor("Solitaire").Item(0)("Category"))
    End Sub

    <Fact>
    Public Sub AddRefusesEmptyFieldsWithOneMessage()
        DB.AddNewCategory("Office")
        Using Edit As New frmEdit
            Edit.Show()
            Edit.txtApplication.Text = "Word"
            ' AnswerMessage must be armed before the click, because the message box is modal and
            ' PerformClick returns only once it has been answered.
            Dim Messages As List(Of String) = AnswerMessage(DialogResult.OK)
            Edit.btnSave.PerformClick()
            ' Both missing fields are reported in one message, one line each, and each line ends
            ' in a line break.
            Assert.Equal({"Please select a Category" & vbCrLf & "Please Enter a Serial Number" & vbCrLf}, Messages)
            Assert.Equal({True, False, True}, {Edit.lblCatError.Visible, Edit.lblAppError.Visible, Edit.lblSerNumError.Visible})
            Assert.Equal(Color.Red, Edit.lblSerialNumber.ForeColor)
        End Using
        ' An empty search text matches every number, so a count of 0 means nothing was saved.
        Assert.Equal(0, DB.SearchFor("").Count)
    End Sub

    <Fact>
    Public Sub EditChangesTheSelectedNumber()
        AddOfficeAndGames()
        Using Main As frmMain = MainWithList(0)
            ' Row 1 is "Office|Word" because Games sorts first. The edit and delete menus act on
            ' the focused row.
            Main.lsvNumbers.FocusedItem = Main.lsvNumbers.Items(1)
            ' The edit form opens modally, so its answer runs from the timer during PerformClick.
            ' Save and Close writes the change and closes the form, and the list then shows the
            ' new serial number.
            WhenShown("frmEdit", Sub(Edit)
                                     Assert.Equal("Word", CType(Edit, frmEdit).txtApplication.Text)
                                     CType(Edit, frmEdit).txtSerialNumber.Text = "BBB-222"
                                     CType(Edit, frmEdit).btnSaveClose.PerformClick()
                                 End Sub)
            Main.mnuEditSN.PerformClick()
            Assert.Equal("Office|Word|BBB-222|1", Rows(Main)(1))
        End Using
        ' frmEdit(1) opens on AppID 1. The first Save stores it unchanged. The second Save adds
        ' Excel as a new number, and the final assert shows that Word stays under AppID 1.
        Using Edit As New frmEdit(1)
            Edit.Show()
            Edit.btnSave.PerformClick()
            Edit.cboCategories.SelectedIndex = 1
            Edit.txtApplication.Text = "Excel"
            Edit.txtSerialNumber.Text = "XL-1"
            Edit.btnSave.PerformClick()
        End Using
        Assert.Equal({"Word", "Excel"}, {DB.GetApp(1)(0)("App"), DB.SearchFor("Excel")(0)("App")})
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedNumberAfterTheQuestion()
        AddOfficeAndGames()
        Using Main As frmMain = MainWithList(0)
            Main.lsvNumbers.FocusedItem = Main.lsvNumbers.Items(1)
            ' Answering No leaves both numbers in place. Only the following Yes deletes the
            ' focused row.
            AnswerMessage(DialogResult.No)
            Main.mnuDeleteSN.PerformClick()
            Assert.Equal(2, DB.SearchFor("").Count)
            AnswerMessage(DialogResult.Yes)
            Main.mnuDeleteSN.PerformClick()
            Assert.Equal({"Games|Doom|ID-1993|2"}, Rows(Main))
        End Using
    End Sub

    <Fact>
    Public Sub CopyPutsTheSerialNumberOnTheClipboard()
        AddOfficeAndGames()
        Using Main As frmMain = MainWithList(0)
            Main.lsvNumbers.FocusedItem = Main.lsvNumbers.Items(1)
            Main.mnuCopy.PerformClick()
            ' Copy puts only the serial number cell of the focused row on the clipboard.
            Assert.Equal("AAA-111", Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub CategoriesAreAddedRenamedAndDeletedUnlessInUse()
        Using Categories As New frmCategories
            Categories.Show()
            Dim Messages As List(Of String) = AnswerMessage(DialogResult.OK)
            ' With an empty name box nothing is added, and the one message explains why.
            Categories.btnAdd.PerformClick()
            Assert.Equal({"Please Enter a name for the Category"}, Messages)
            For Each Name As String In {"Office", "Games"}
                Categories.txtCategory.Text = Name
                Categories.btnAdd.PerformClick()
            Next
            ' The list is sorted, so Games is at 0 and Office at 1. Office is renamed to Work.
            Categories.lstCategories.SelectedIndex = 1
            Categories.txtCategory.Text = "Work"
            Categories.btnRename.PerformClick()
            Assert.Equal({"Games", "Work"}, Categories.lstCategories.Items.Cast(Of String))
            ' CatID 1 is the first category added, now named Work, so this number makes Work a
            ' category in use.
            DB.AddNew("Word", "AAA-111", 1)
            Categories.lstCategories.SelectedIndex = 1
            Messages = AnswerMessage(DialogResult.OK)
            Categories.btnDelete.PerformClick()
            ' The refused delete shows the database's own error text and leaves the list
            ' unchanged.
            Assert.Equal({"Cannot Delete Category, some serial numbers are using it"}, Messages)
            Categories.lstCategories.SelectedIndex = 0
            Categories.btnDelete.PerformClick()
            Assert.Equal({"Work"}, Categories.lstCategories.Items.Cast(Of String))
            AddFiftyCategories()
            Categories.txtCategory.Text = "Tools"
            Categories.btnAdd.PerformClick()
            ' After the 50 spares and Tools, "Spare 01" to "Spare 50" fill indexes 0 to 49, Tools
            ' is at 50 and Work at 51. This deletes Tools and checks that the index maps to the
            ' right CatID beyond the first 50 items.
            Categories.lstCategories.SelectedIndex = 50
            Categories.btnDelete.PerformClick()
            Assert.Equal({"Spare 50", "Work"}, Categories.lstCategories.Items.Cast(Of String).Skip(49))
        End Using
    End Sub

    ''' <summary>
    ''' Picks FileName in the backup dialog of the main window once it is shown.
    ''' </summary>
    Private Sub PickFile(ByVal Main As frmMain, ByVal FileName As String)
        WhenShown("DialogForm", Sub(Shown)
                                    ' Sets the file name in the private combo box of the library's
                                    ' file dialog, then presses its private open/save button.
                                    CType(Field(Main.dlgBackup, "fileNameComboBox"), ComboBox).Text = FileName
                                    CType(Field(Main.dlgBackup, "openSaveButton"), Button).PerformClick()
                                End Sub)
    End Sub

    <Fact>
    Public Sub BackupCopiesTheDatabaseAndRestorePutsItBack()
        AddOfficeAndGames()
        Dim Backup As String = Path.Combine(Environment.CurrentDirectory, "Saved.bkp")
        Using Main As frmMain = MainWithList(0)
            PickFile(Main, Backup)
            Main.mnuBackup.PerformClick()
            ' The backup is a byte-for-byte copy of the database file.
            Assert.Equal(File.ReadAllBytes("SerialNumbers.snd"), File.ReadAllBytes(Backup))

            DB.Delete(1)
            ' Restore first asks for confirmation. Answering Yes brings back the deleted Word, and
            ' the list and combo are filled again.
            AnswerMessage(DialogResult.Yes)
            PickFile(Main, Backup)
            Main.mnuRestore.PerformClick()
            Assert.Equal(2, Main.lsvNumbers.Items.Count)
            Assert.Equal(3, Main.cboCategories.Items.Count)

            Dim Live As String = Path.Combine(Environment.CurrentDirectory, "SerialNumbers.snd")
            AnswerMessage(DialogResult.Yes)
            ' Restoring the live file onto itself, then backing it up onto itself, must leave its
            ' contents the same as the earlier backup.
            PickFile(Main, Live)
            Main.mnuRestore.PerformClick()
            PickFile(Main, Live)
            Main.mnuBackup.PerformClick()
            Assert.Equal(File.ReadAllBytes(Backup), File.ReadAllBytes(Live))
        End Using
    End Sub

    <Fact>
    Public Sub OptionsKeepTheStartupCategory()
        AddOfficeAndGames()
        AddFiftyCategories()
        ' -1 puts no category in as the stored start-up category before the options form opens.
        saveStartupData(-1)
        Using Options As New frmOptions
            Options.Show()
            Options.rdOpt2.Checked = True
            Options.cboCategories.SelectedIndex = 2
            Options.btnOK.PerformClick()
        End Using
        Assert.Equal(1, GetStartupOption())
        ' A stored CatID of 52 must select "Spare 50", past the 50th combo item.
        saveStartupData(52)
        Using Options As New frmOptions
            Options.Show()
            Assert.Equal("Spare 50", Options.cboCategories.SelectedItem)
        End Using
    End Sub

    <Fact>
    Public Sub InvalidRegistrationKeyIsRefusedAndCleared()
        Using Register As New frmRegister
            Register.Show()
            ' This key has the right shape but is not valid. It is refused, the box is cleared and
            ' nothing is stored.
            Register.txtKey.Text = "ABCDE-FGHIJ-KLMNO-PQRST-UVWXY"
            Dim Messages As List(Of String) = AnswerMessage(DialogResult.OK)
            Register.btnOk.PerformClick()
            Assert.Equal({"The number you entered is invalid"}, Messages)
            Assert.Equal("", Register.txtKey.Text)
        End Using
        Assert.Equal("", GetRegKey())
        Assert.False(VerifyKey())
    End Sub

    <Fact>
    Public Sub AboutShowsVersionAndCopyright()
        Using Main As New frmMain
            ' The About form is shown modally from the menu, so the check runs from the timer and
            ' then closes it.
            WhenShown("frmAbout", Sub(About)
                                      Assert.Equal("Copyright 2002, Galleria Computer Solutions", CType(About, frmAbout).lblCopyright.Text)
                                      Assert.StartsWith("Version ", CType(About, frmAbout).lblVersion.Text)
                                      About.Close()
                                  End Sub)
            Main.mnuAboutSN.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub FailedStatementIsLogged()
        ' With the file gone, the connection opened with FailIfMissing fails instead of creating
        ' an empty database. The statement throws and the failure is written to LogFile.txt.
        File.Delete("SerialNumbers.snd")
        Assert.ThrowsAny(Of Exception)(Sub() DB.AddNew("Word", "AAA-111", 1))
        Assert.Contains("Routine: RUNSQL", File.ReadAllText("LogFile.txt"))
    End Sub

End Class
