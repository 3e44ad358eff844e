Public Class frmNavisionPad

    Public Sub New(ByVal pNavPad As ObtaTia)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        myNavPad = pNavPad
        ' Text must be set before opening; ToString on Nothing throws here.
        txtTextbox.Text = pNavPad.Text.ToString
    End Sub

    Private myNavPad As ObtaTia

    Private Sub frmNavisionPad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Only OK copies the edit back; Cancel leaves the caller's Text unchanged.
        myNavPad.Text = txtTextbox.Text
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
