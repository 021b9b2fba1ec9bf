' Runs the MARS sign-in window. On load it restores the saved database path and user ID and hides
' the splash screen. The Login button and Enter in the password box both go through TryToLogin,
' which checks the path and license, saves the path, asks theUser to check the credentials and
' leaves the reply in myResults for DoTheResults. On an "OK" reply this form is only hidden,
' because closing it exits the application.
Imports Infragistics.Win.UltraWinEditors
Imports sqlpopnet.Security
Imports Infragistics.Win

Public Class Login

    Private myUser As String
    Private myHashPassword As String = ""

    ''' <summary>
    ''' Reply from CheckUserPassword: exactly "OK" means success, and any other text is shown in
    ''' MessageLabel as the error.
    ''' </summary>
    Private myResults As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.InitialDirectory = gMARSDirectory

        OpenFileDialog1.Multiselect = False

        OpenFileDialog1.DefaultExt = "mdb"
        OpenFileDialog1.Filter = "MARS Datbase Files|*.mdb"
        OpenFileDialog1.Title = "Select MARS database file to open..."

        OpenFileDialog1.ValidateNames = True

        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        DatabaseBox.Text = OpenFileDialog1.FileName


        ' This only warns. TryToLogin repeats the test and stops there, so an unlicensed user can
        ' pick a file off C: but cannot log in with it.
        If gLicensed = False And DatabaseBox.Text.StartsWith("C:\") = False Then
            MsgBox("Single user license of MARS may be used only on your C: drive.  Please select a database location on your C: drive, or obtain a network license to use MARS over the network.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MARS database location")
        End If

    End Sub

    Private Sub LoginButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoginButton.Click
        TryToLogin()
    End Sub

    Private Sub TryToLogin()
        ' The test is case-sensitive, so a path ending in ".MDB" is rejected, as is any text
        ' shorter than four characters. Nothing is saved in this branch.
        If DatabaseBox.Text.Length < 4 Or DatabaseBox.Text.EndsWith(".mdb") = False Then
            MessageLabel.ForeColor = System.Drawing.Color.Tomato
            MessageLabel.Text = "Missing or invalid database file - use Browse button to select"
        Else
            If gLicensed = False And DatabaseBox.Text.StartsWith("C:\") = False Then
                MsgBox("Single user license of MARS may be used only on your C: drive.  Please select a database location on your C: drive, or obtain a network license to use MARS over the network.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MARS database location")
                Return
            End If

            'save the settings
            mySettings.SetSetting("DatabasePath", DatabaseBox.Text)


            ' Appending "" turns a Nothing text into an empty string. DatabasePath has already
            ' been saved at this point, even if the password check fails.
            myResults = theUser.CheckUserPassword(UserNameBox.Text & "", PasswordBox.Text & "", myHashPassword)

            DoTheResults()
        End If
    End Sub

    Private Sub Login_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "MARS " & MARSVersion & " Login"

        DatabaseBox.Text = mySettings.GetSetting("DatabasePath")
        UserNameBox.Text = mySettings.GetSetting("UserID")

        gSplashScreen.Hide()
    End Sub

    Private Sub DoTheResults()
        Try
            If myResults = "OK" Then
                MessageLabel.ForeColor = System.Drawing.Color.Green
                MessageLabel.Text = "Opening database...."
                MessageLabel.Refresh()
                mySettings.SetSetting("UserID", UserNameBox.Text)
                mySettings.SetSetting("HashPassword", myHashPassword)
                gMainForm = New MainForm
                gMainForm.Show()
                ' The form is hidden rather than closed, since Login_Closed would call
                ' Application.Exit.
                gLoginForm.Hide()
            Else
                MessageLabel.ForeColor = System.Drawing.Color.Tomato
                MessageLabel.Text = myResults
            End If
        Catch ex As Exception
            PostErrorLog("LI100", "Unable to log in: " & ex.Message, "Login", "DoTheResults")
        End Try
    End Sub
    Private Sub Login_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Application.Exit()
    End Sub

    Private Sub PasswordBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PasswordBox.KeyPress
        ' Enter here logs in the same way as the Login button. Setting Handled stops the text box
        ' from processing the key any further.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True


            TryToLogin()
        End If
    End Sub

End Class
