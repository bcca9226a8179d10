Imports System.IO

Public Class Advanced_tweeking

    ''' <summary>
    ''' The map directory of step 1, and the file of it that is open in TextBox1, such as
    ''' "ai\StrategicAreas.con".
    ''' </summary>
    Dim Map_Directory As String
    Dim Open_File As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ComboBox1.SelectedIndex = 0
    End Sub

    Public Sub Set_Map_Directory(ByVal Map_Directory As String)
        Me.Map_Directory = Map_Directory
        Label2.Text = Map_Directory
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim sr As StreamReader
        Try
            sr = File.OpenText(Map_Directory + "\" + ComboBox1.Text)
            TextBox1.Text = sr.ReadToEnd()
            sr.Close()
            Open_File = ComboBox1.Text
            Button2.Enabled = True
        Catch
            MsgBox("Could not open " + ComboBox1.Text + "." + vbCrLf + "Make sure the wizard has processed your map.", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim writer As StreamWriter = File.CreateText(Map_Directory + "\" + Open_File)
        writer.Write(TextBox1.Text)
        writer.Close()
    End Sub

    ''' <summary>
    ''' The wizard is only hidden while the tweaker is open, so closing the tweaker ends the program.
    ''' </summary>
    Private Sub Advanced_tweeking_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        End

    End Sub

End Class
