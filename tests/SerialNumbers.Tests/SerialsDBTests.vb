Imports Xunit

' SerialsDB on its SQL Server store, the stand-in on PostgreSQL: every call of a caller, the
' refused delete and the three stored procedures. Each test works on names of its own.
Public Class SerialsDBTests

    ''' <summary>
    ''' Uses the SQL Server store, so these tests need that server and share its database.
    ''' </summary>
    Private ReadOnly DB As New SerialsDB.SerialsDB(SerialsDB.SerialsDB.DBType.SQLserver)
    ''' <summary>
    ''' The GUID in 32 hex digits without hyphens makes every name unique, so tests on the shared
    ''' database never meet each other's rows.
    ''' </summary>
    Private ReadOnly Tag As String = Guid.NewGuid().ToString("N")

    ''' <summary>
    ''' Adds a category named after the test's tag, with one number in it, and returns its CatID.
    ''' </summary>
    Private Function AddCategoryWithNumber(Optional ByVal Suffix As String = "") As Integer
        DB.AddNewCategory(Tag & Suffix)
        Dim Categories As DataView = DB.GetCategories()
        ' GetCategories returns every category on the server, so the new one is picked out by its
        ' unique name to learn its CatID.
        Categories.RowFilter = "Category = '" & Tag & Suffix & "'"
        DB.AddNew(Tag & " Word", "AAA-111", CShort(Categories(0)("CatID")))
        Return CInt(Categories(0)("CatID"))
    End Function

    <Fact>
    Public Sub NumbersAndCategoriesAreAddedModifiedAndDeleted()
        Dim CatID As Integer = AddCategoryWithNumber()
        Dim AppID As Integer = CInt(DB.SearchFor(Tag)(0)("AppID"))
        DB.ModifyCategory(CatID, Tag & " Office")
        DB.Modify(AppID, Tag & " Excel", "XL-1", CShort(CatID))
        Dim App As DataView = DB.GetApp(AppID)
        Assert.Equal({Tag & " Excel", "XL-1", Tag & " Office"}, {App(0)("App"), App(0)("SerialNum"), App(0)("Category")})
        DB.Delete(AppID)
        Assert.Equal(0, DB.GetApp(AppID).Count)
        DB.DeleteCategory(CatID)
        Dim Categories As DataView = DB.GetCategories()
        Categories.RowFilter = "CatID = " & CatID
        Assert.Equal(0, Categories.Count)
    End Sub

    <Fact>
    Public Sub CategoryInUseIsNotDeleted()
        Dim CatID As Integer = AddCategoryWithNumber()
        Dim Raised As Integer = 0
        Try
            DB.DeleteCategory(CatID)
        Catch exc As Exception
            ' Err.Number is filled from the caught exception, and 10100 is the number that
            ' frmCategories also treats as a category still in use.
            Raised = Err.Number
        End Try
        Assert.Equal(10100, Raised)
        ' After the refused delete the category still holds its one number.
        Assert.Equal(1, DB.FilterByCategory(CatID).Count)
    End Sub

    <Fact>
    Public Sub SearchForFindsTitlesWithEveryColumn()
        AddCategoryWithNumber()
        ' The tag is lower-case hex, so finding it in upper case shows that the title search
        ' ignores case.
        Dim Found As DataView = DB.SearchFor(Tag.ToUpper())
        Assert.Equal(1, Found.Count)
        Assert.Equal({Tag & " Word", "AAA-111", Tag}, {Found(0)("App"), Found(0)("SerialNum"), Found(0)("Category")})
    End Sub

    <Fact>
    Public Sub SearchGivesThreeColumnsForDisplay()
        AddCategoryWithNumber()
        Dim Found As DataView = DB.Search(Tag)
        ' Search renames and limits the columns for display, unlike SearchFor, which keeps App,
        ' SerialNum and Category.
        Assert.Equal({"Category", "Application", "Serial Number"}, Found.Table.Columns.Cast(Of DataColumn).Select(Function(Column) Column.ColumnName))
        Assert.Equal({Tag, Tag & " Word", "AAA-111"}, Found(0).Row.ItemArray)
    End Sub

    <Fact>
    Public Sub FilterByCategoryGivesThatCategorysNumbers()
        AddCategoryWithNumber(" Office")
        Dim CatID As Integer = AddCategoryWithNumber(" Games")
        Dim Found As DataView = DB.FilterByCategory(CatID)
        Assert.Equal(1, Found.Count)
        ' Two tagged categories exist, so one result carrying the Games CatID shows that the
        ' filter excludes the Office category.
        Assert.Equal(CatID, Found(0)("CatID"))
    End Sub

End Class
