Namespace EvraNo
Public Class frmTest

    ''' <summary>
    ''' Menu_Main is the MainMenu that InitializeComponent assigns as the form's menu, so items
    ''' added here show in the form's menu bar.
    ''' </summary>
    Private Sub frmTest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Test1 As New MenuItem()
        Test1.Text = "Test1"
        AddHandler Test1.Click, AddressOf test_Click
        Menu_Main.MenuItems.Add(Test1)

        Dim Test2 As New MenuItem()
        Test2.Text = "Test2"
        AddHandler Test2.Click, AddressOf test_Click
        ' Added to Test1's own collection rather than Menu_Main, so Test2 opens as a submenu of
        ' Test1.
        Test1.MenuItems.Add(Test2)

        Dim Complete As New MenuItem()
        Complete.Text = "Complete"
        AddHandler Complete.Click, AddressOf test_Click

        Menu_Main.MenuItems.Add(Complete)

    End Sub

    ''' <summary>
    ''' All three items share this handler, and sender is the MenuItem that was clicked.
    ''' </summary>
    Private Sub test_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

End Class
End Namespace
