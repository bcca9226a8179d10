Public Class Form2

    ''' <summary>
    ''' The kind the user picked for the spawner named in Label2: 1 Tank, 2 Infantry, 3 Boat,
    ''' 4 LandingCraft, 5 Car, 6 Amphibius, 7 Heli. It stays 0 when the window is closed without a
    ''' choice.
    ''' </summary>
    Public Vehicle_Type As Integer = 0

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button6.Click, Button7.Click
        ' The buttons stand in the order of the kinds, Button1 for 1 up to Button7 for 7.
        Vehicle_Type = Array.IndexOf(New Object() {Button1, Button2, Button3, Button4, Button5, Button6, Button7}, sender) + 1
        Me.Close()
    End Sub

End Class
