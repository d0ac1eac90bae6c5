Imports System.Windows.Forms
Imports System.xml

Namespace EvraNo
Public Class AboutForm

    Private Sub AboutForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        LblVersion.Text = My.Resources.WelkomVersieText
        ' The year is read from the device clock on every load, between the two resource strings.
        LblCopyright.Text = My.Resources.WelkomCopyrightText & Today.Year & My.Resources.WelkomRestrictedMsg

    End Sub

    Private Sub CmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOK.Click
        Me.Close()
    End Sub
End Class
End Namespace
