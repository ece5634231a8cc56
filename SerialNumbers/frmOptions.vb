''' <summary>
''' A startup-category options dialog. On load, FillCategories fills the combo from SerialsDB with
''' "&lt; ALL &gt;" first, and GetStartupOption picks a radio button: -1 checks rdOpt, and any other
''' value checks rdOpt2 and selects the matching category. Changing a radio or entering the combo
''' sets bDirty. setForm enables the combo only when rdOpt is not checked, and enables OK and Apply
''' only while bDirty is set. ApplyOptions passes -1 or the selected CatID to saveStartupData, then
''' clears bDirty.
''' </summary>
Public Class frmOptions
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Maps combo index to CatID: slot 0 is "&lt; ALL &gt;" with ID 0. FillCategories sizes it to
    ''' the categories it loads.
    ''' </summary>
    Private intCategories As Array = _
        System.Array.CreateInstance(GetType(Int16), 50)
    ''' <summary>
    ''' Set by any radio change or by entering the combo, and cleared at the end of load and after
    ''' each apply.
    ''' </summary>
    Private bDirty As Boolean = False

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim CatID As Int16
        Dim n As Int16

        Call FillCategories()

        CatID = GetStartupOption

        If (CatID = -1) Then
            rdOpt.Checked = True
        Else
            rdOpt2.Checked = True

            ' This is a linear search for the stored CatID. For example, with loaded IDs [0, 4, 7]
            ' and a stored 7, index 2 is selected. If nothing matches, the combo keeps index 0
            ' from FillCategories.
            For n = 0 To UBound(intCategories)
                If (intCategories(n) = CatID) Then
                    cboCategories.SelectedIndex = n
                    cboCategories.Refresh()
                    Exit For
                End If
            Next n

        End If

        ' Setting Checked above raises the CheckedChanged handlers, which set bDirty, so it is
        ' cleared here to open the form with OK and Apply disabled.
        bDirty = False
        setForm()
    End Sub

    Private Sub FillCategories()
        Dim dv As DataView
        Dim Itm As Int16 = 0

        cboCategories.Items.Clear()
        Dim db As New SerialsDB.SerialsDB(SerialsDB.SerialsDB.DBType.Access)

        dv = db.GetCategories
        cboCategories.Items.Add("< ALL >")

        ' The array gets one slot more than the number of rows, so combo index and array index
        ' line up. With 3 categories it has 4 slots, and slot 0 is "< ALL >".
        intCategories = System.Array.CreateInstance(GetType(Int16), dv.Table.Rows.Count + 1)
        intCategories(0) = 0
        For Itm = 0 To dv.Table.Rows.Count - 1
            cboCategories.Items.Add(dv(Itm)("Category"))
            intCategories(Itm + 1) = dv(Itm)("CatID")
        Next Itm

        cboCategories.SelectedText = "< ALL >"
        cboCategories.SelectedIndex = 0
    End Sub

    Private Sub rdOpt2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdOpt2.CheckedChanged
        bDirty = True
        setForm()
    End Sub

    Private Sub setForm()
        If (rdOpt.Checked) Then
            cboCategories.Enabled = False
        Else
            cboCategories.Enabled = True
        End If

        btnOK.Enabled = bDirty
        btnApply.Enabled = bDirty
    End Sub

    Private Sub ApplyOptions()
        If rdOpt.Checked = True Then
            saveStartupData(-1)
        Else
            ' If "< ALL >" is selected, the ID in slot 0 is saved, which is 0.
            saveStartupData(CShort(intCategories(cboCategories.SelectedIndex)))
        End If

        bDirty = False
        setForm()
    End Sub

    Private Sub rdOpt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdOpt.CheckedChanged
        bDirty = True
        setForm()
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Call ApplyOptions()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Call ApplyOptions()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Just focusing the combo marks the form dirty, even if the selection never changes.
    ''' </summary>
    Private Sub cboCategories_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategories.Enter
        bDirty = True
        setForm()
    End Sub
End Class
