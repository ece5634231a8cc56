Public Class frmSplash
    Inherits System.Windows.Forms.Form
    ' TimeLimit is read from the registry by modSNCode's GetTimer function

    Dim TimeLimit As Short = 10


    Dim intCounter As Short = 1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblVersion.Text = "Version " & Application.ProductVersion
        lblCopyright.Text = "Copyright 2002, Galleria Computer Solutions"


    End Sub

    ''' <summary>
    ''' Each tick advances the countdown by one. The form closes on the tick where intCounter passes
    ''' TimeLimit, so a limit of 10 gives ten ticks showing 9 down to 0.
    ''' </summary>
    Private Sub tmrOpenIt_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrOpenIt.Tick

        ' DoEvents runs pending messages so the labels are painted before the key check.
        Application.DoEvents()

        If VerifyKey() Then

            ' With a limit of 1, the first tick already closes the form.
            TimeLimit = 1

        Else

            ' unregistered: wait the stored time and offer the purchase link
            TimeLimit = GetTimer()
            lblLinkToBuy.Visible = True

        End If


        Application.DoEvents()
        ' put up the counter, show how long until the application starts

        lblTimer.Text = "This application will start in " + (TimeLimit - intCounter).ToString() + " seconds"

        intCounter = intCounter + 1

        ' when the time is up, store a longer wait for the next start and close

        If intCounter > TimeLimit Then

            tmrOpenIt.Stop()
            tmrOpenIt.Enabled = False

            ' SetTimer clamps its argument to 10..120, so the stored wait stops growing at 120.
            SetTimer(CType(TimeLimit + 1, Short))
            Me.Close()

        End If

    End Sub

    Private Sub frmSplash_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        tmrOpenIt.Enabled = True
        tmrOpenIt.Start()

    End Sub

    Private Sub lblLinkToBuy_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblLinkToBuy.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor.example/SerialNumbers/Purchase.aspx")

    End Sub
End Class
