' Runs a Windows Forms dialog where the user enters a folder path; the path is saved to
' newreal.ini in the working directory only if pos.exe exists in that folder. On load the form
' exits unless test.txt exists, and it fills the text box from any saved newreal.ini. Saving turns
' forward slashes into backslashes and adds a trailing backslash. Pressing Enter in the text box
' runs the same save handler.
Imports System.IO
Imports System.Text.RegularExpressions


Public Class Form1

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim msg, title, style, response
        msg = "Are you sure you want to exit. Your network path will not be saved!!!" & vbCrLf & vbCrLf & vbCrLf &
        "If you do not have a path already saved or this program is not in the DHPOS folder and you cancel, your realpole will not display any Register data and your realpole options to run in Fullscreen or window mode will be disabled" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "Do You Still Want To Cancel This Request."
        ' Yes/No with a critical icon and No as the default button, so a stray Enter does not
        ' exit.
        style = vbYesNo + vbCritical + vbDefaultButton2
        title = "WARNING WARNING WARNING"
        response = MsgBox(msg, style, title)
        ' Only Yes exits; No leaves the form open with nothing saved.
        If response = vbYes Then
            Application.Exit()
        End If


    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        TextBox1.Text = ""
    End Sub
    Public Shared Function CorrectNetworkPath(path As String) As String
        ' "/" has no regex meaning, so this is a literal swap: "//server/dhpos" becomes
        ' "\\server\dhpos".
        Return Regex.Replace(path, "/", "\")
    End Function
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        TopMost = True
        If File.Exists("test.txt") = False Then
            MsgBox("This program can only be run from the Realpole.exe program. Run the Realpole program and choose tools on the menu and select the option Enter Network Path", MsgBoxStyle.Critical, "Netpath.exe - DIRECT RUN ERROR")
            Application.Exit()
        End If

        If File.Exists("newreal.ini") Then
            Dim SavedPath As String = File.ReadAllText("newreal.ini")

            ' Trim removes the line break that WriteLine adds when the path is saved.
            TextBox1.Text = SavedPath.Trim
        End If


    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click


        Dim NetworkPath As String = TextBox1.Text.Trim

        NetworkPath = CorrectNetworkPath(NetworkPath)
        ' Ensures the file name joins as a child, e.g. "\\server\dhpos" becomes
        ' "\\server\dhpos\pos.exe".
        If NetworkPath.EndsWith("\") = False Then
            NetworkPath += "\"
        End If
        If My.Computer.FileSystem.FileExists(NetworkPath & "pos.exe") = True Then
            Dim strPath As String = "newreal.ini"

            ' CreateText overwrites any previously saved path.
            Using sw As StreamWriter = File.CreateText(strPath)
                sw.WriteLine(NetworkPath)
            End Using
            Me.Text = NetworkPath
            MsgBox("The Path that you entered was accepted. The path has been saved.")
            Application.Exit()
        Else
            MsgBox("The Path That you entered was not accepted." & vbCrLf & vbCrLf & vbCrLf & "The path that you entered does not contain DHPOS files." & vbCrLf & vbCrLf & vbCrLf & "Please enter a path that has your Cash register files(DHPOS files)")
            TextBox1.Text = ""
        End If
    End Sub
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Enter reuses the save handler, with the KeyPress args passed as plain EventArgs.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Button1_Click(sender, e)
        End If
    End Sub
    Private Sub TextBox1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox1.TextChanged


    End Sub
End Class
