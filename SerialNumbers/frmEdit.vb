Option Explicit On
Imports SerialsDB.SerialsDB
Imports System.Data.OleDb

Public Class frmEdit

    ''' <summary>
    ''' A value below 1, including the default 0 from the parameterless constructor, means a new
    ''' record is being added.
    ''' </summary>
    Dim mintSerialNumberKey As Short
    ''' <summary>
    ''' Holds category IDs in the same order as the items in cboCategories, so SelectedIndex maps
    ''' straight to a CatID. The load sizes it to the categories it reads.
    ''' </summary>
    Dim intCategories As System.Array = System.Array.CreateInstance(GetType(Short), 50)
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Used for editing, where SerialNumberKey is an existing record key of 1 or more.
    ''' </summary>
    Public Sub New(ByVal SerialNumberKey As Short)
        MyBase.New()
        mintSerialNumberKey = SerialNumberKey
        InitializeComponent()
    End Sub

    Private Sub frmEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Short = 0
        Dim objSerials As New SerialsDB.SerialsDB(DBType.Access)
        Dim objEdit As System.Data.DataView
        'Get the Categories
        objEdit = objSerials.GetCategories
        intCategories = System.Array.CreateInstance(GetType(Short), objEdit.Table.Rows.Count)
        'Load up the Combo Box with categories and their linked ID
        'so we can find the application and serial number
        For i = 0 To objEdit.Table.Rows.Count - 1 Step 1
            cboCategories.Items.Add(objEdit.Item(i)("Category"))
            ' This must stay in step with the Items.Add above, or a save would store the wrong
            ' category ID.
            intCategories(i) = objEdit.Item(i)("CatID")
        Next
        ' Below 1 the form stays blank for a new entry. Otherwise it is filled from the stored
        ' record.
        If mintSerialNumberKey < 1 Then
            cboCategories.SelectedText = "< Please Choose a Category >"
        Else
            ' Only row 0 of the result is read, so the key must match at least one row.
            objEdit = objSerials.GetApp(mintSerialNumberKey)
            'Fill in the form with current values
            cboCategories.SelectedItem = objEdit.Item(0)("Category")
            txtApplication.Text = CType(objEdit.Item(0)("App"), String)
            txtSerialNumber.Text = CType(objEdit.Item(0)("SerialNum"), String)
        End If
    End Sub

    Private Sub btnSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveClose.Click
        If Not ValidateData() Then
            Exit Sub
        Else
            Dim objChanges As New SerialsDB.SerialsDB(DBType.Access)
            'Check Serial Number Key
            If mintSerialNumberKey < 1 Then
                'Add to DB
                objChanges.AddNew(txtApplication.Text, txtSerialNumber.Text, intCategories(cboCategories.SelectedIndex))
            Else
                'Edit Serial Number
                objChanges.Modify(mintSerialNumberKey, txtApplication.Text, txtSerialNumber.Text, intCategories(cboCategories.SelectedIndex))
            End If
            ' Reached only after the add or modify call, so the dialog closes only when the data
            ' was valid.
            Me.Close()
        End If
    End Sub

    Private Sub txtApplication_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtApplication.Enter
        'Select all the Text
        txtApplication.SelectAll()
    End Sub

    Private Sub txtSerialNumber_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSerialNumber.Enter
        'Select all the text
        txtSerialNumber.SelectAll()
    End Sub

    Private Function ValidateData() As Boolean
        ' True means the data is valid. It turns False only when some message was collected.
        Dim blnError As Boolean = True
        Dim strErrorMessages As String = ""
        'Category
        'Set to red if not selected
        If cboCategories.SelectedIndex < 0 Then
            strErrorMessages = strErrorMessages & "Please select a Category" & vbCrLf
            lblCatError.Visible = True
            lblCategory.ForeColor = Color.Red
        Else
            ' Each check resets its own marker, so a field fixed since the last attempt loses its
            ' red flag.
            lblCatError.Visible = False
            lblCategory.ForeColor = Color.Black
        End If
        'Application
        'If the Length of the Application name is less than 1, error
        If txtApplication.Text.Length < 1 Then
            strErrorMessages = strErrorMessages & "Please Enter a name for the Application" & vbCrLf
            lblAppError.Visible = True
            lblApplication.ForeColor = Color.Red
        Else
            lblAppError.Visible = False
            lblApplication.ForeColor = Color.Black
        End If
        'Serial Number
        'If the length is less than 1, error
        If txtSerialNumber.Text.Length < 1 Then
            strErrorMessages = strErrorMessages & "Please Enter a Serial Number" & vbCrLf
            lblSerNumError.Visible = True
            lblSerialNumber.ForeColor = Color.Red
        Else
            lblSerNumError.Visible = False
            lblSerialNumber.ForeColor = Color.Black
        End If
        'Alert User To Errors
        If strErrorMessages.Length > 0 Then
            ' Every missing field is listed in one box.
            MsgBox(strErrorMessages, MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Errors")
            blnError = False
        End If
        ValidateData = blnError
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Not ValidateData() Then
            Exit Sub
        Else
            Dim objChanges As New SerialsDB.SerialsDB(DBType.Access)
            'Check Serial Number Key
            If mintSerialNumberKey < 1 Then
                'Add to DB
                objChanges.AddNew(txtApplication.Text, txtSerialNumber.Text, intCategories(cboCategories.SelectedIndex))
            Else
                'Edit Serial Number
                objChanges.Modify(mintSerialNumberKey, txtApplication.Text, txtSerialNumber.Text, intCategories(cboCategories.SelectedIndex))
            End If
            'flush form; what is saved next is a new record
            mintSerialNumberKey = 0
            cboCategories.SelectedIndex = -1
            txtApplication.Text = ""
            txtSerialNumber.Text = ""
            cboCategories.Focus()
        End If
    End Sub
End Class
