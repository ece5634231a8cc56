Public Class frmCategories
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds category IDs in the same order as the items in lstCategories, so SelectedIndex maps
    ''' straight to a CatID. FillCategories sizes it to the categories it loads.
    ''' </summary>
    Private intCategories As Array

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmCategories_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillCategories()
    End Sub

    Private Sub FillCategories()

        Dim objDV As DataView
        Dim intCat As Short = 0
        Dim objCat As New SerialsDB.SerialsDB(SerialsDB.SerialsDB.DBType.Access)

        lstCategories.Items.Clear()
        objDV = objCat.GetCategories()
        intCategories = Array.CreateInstance(GetType(Short), objDV.Table.Rows.Count)

        For intCat = 0 To objDV.Table.Rows.Count - 1
            lstCategories.Items.Add(objDV.Item(intCat).Item("Category"))
            intCategories(intCat) = objDV.Item(intCat).Item("CatID")
        Next
        txtCategory.Text = ""

    End Sub

    Private Sub lstCategories_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCategories.SelectedIndexChanged
        ' The selected name goes into the text box, ready to be renamed.
        If lstCategories.SelectedIndex >= 0 Then txtCategory.Text = lstCategories.SelectedItem
    End Sub

    Private Function ValidateData() As Boolean
        If txtCategory.Text.Length < 1 Then
            MsgBox("Please Enter a name for the Category", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Errors")
            Return False
        End If
        Return True
    End Function

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If Not ValidateData() Then Exit Sub

        Dim objDB As New SerialsDB.SerialsDB(SerialsDB.SerialsDB.DBType.Access)
        objDB.AddNewCategory(txtCategory.Text)
        FillCategories()
    End Sub

    Private Sub btnRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRename.Click
        If lstCategories.SelectedIndex < 0 OrElse Not ValidateData() Then Exit Sub

        Dim objDB As New SerialsDB.SerialsDB(SerialsDB.SerialsDB.DBType.Access)
        objDB.ModifyCategory(intCategories(lstCategories.SelectedIndex), txtCategory.Text)
        FillCategories()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lstCategories.SelectedIndex < 0 Then Exit Sub

        Dim objDB As New SerialsDB.SerialsDB(SerialsDB.SerialsDB.DBType.Access)
        Try
            objDB.DeleteCategory(intCategories(lstCategories.SelectedIndex))
        Catch exc As Exception When Err.Number = 10100
            ' Serial numbers still use the category, so it stays and the user is told why.
            MsgBox(Err.Description, MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Delete Category")
        End Try
        FillCategories()
    End Sub
End Class
