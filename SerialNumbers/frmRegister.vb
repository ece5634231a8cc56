' A registration dialog. On load it shows the key returned by GetRegKey. On OK it stores the typed
' key through SaveRegKey and then calls VerifyKey, which takes no argument. On success it can open
' frmEdit prefilled with the product name, version and key, and then it closes. On failure it
' stores an empty key, clears the box and refocuses it.
Option Strict On
Public Class frmRegister
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub lblLinkToBuy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblLinkToBuy.LinkClicked
        Process.Start("http://www.serialvendor.example/SerialNumbers/Purchase.aspx")
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' The key is saved before it is verified, and a failed check overwrites it with an empty
        ' string.
        Call SaveRegKey(Me.txtKey.Text)
        If VerifyKey() = True Then
            If MsgBox("Thank you, your copy of Serial Numbers is now fully registered.  As an additional step, " & _
                    "would you like to save this infomation in the database?", MsgBoxStyle.YesNo, "Thanks!") = MsgBoxResult.Yes Then
                Dim SNs As New frmEdit
                ' The frmEdit dialog opens prefilled with this product's name and version and the
                ' entered key.
                SNs.txtApplication.Text = "Serial Numbers " & Application.ProductVersion
                SNs.txtSerialNumber.Text = txtKey.Text
                SNs.ShowDialog()
            End If
            Me.Close()
        Else
            MsgBox("The number you entered is invalid", , "Sorry")
            SaveRegKey("")
            txtKey.Text = ""
            txtKey.Focus()
        End If
    End Sub

    Private Sub txtKey_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKey.Enter
        ' Selecting everything on entry means typing replaces the loaded key rather than appending
        ' to it.
        txtKey.SelectAll()
    End Sub

    Private Sub frmRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtKey.Text = GetRegKey()
    End Sub
End Class
