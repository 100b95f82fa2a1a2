''' <summary>
''' First screen: checks the user and password against the users table, takes the academic year,
''' opens the shared database connection and shows MainForm.
''' </summary>
Public Class frmlogin

    ''' <summary>
    ''' Load fills the year box from the ACADEMIC table, sorted ascending, before the user can log
    ''' in.
    ''' </summary>
    Private Sub frmlogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OpenDatabase()
        Items_Add_Query("select ACADEMIC from ACADEMIC order by ACADEMIC", AcademicYearComboBox, 0, ControlNameAddEnum.ComboBox)
        ' The last item, the greatest ACADEMIC value in the sort, is preselected. With an empty
        ' table nothing is selected, and the login then stores an empty year.
        If AcademicYearComboBox.Items.Count > 0 Then AcademicYearComboBox.SelectedIndex = AcademicYearComboBox.Items.Count - 1
    End Sub

    Private Sub LoginButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoginButton.Click
        ' OleDb binds the two placeholders by position: user id first, then password.
        ' ExecuteScalar returns Nothing when no row matches.
        Dim cmd As New OleDb.OleDbCommand("select UserId from users where UserId=? and Pwd=?", myCon)
        cmd.Parameters.AddWithValue("@UserId", UserTextBox.Text)
        cmd.Parameters.AddWithValue("@Pwd", PasswordTextBox.Text)
        Dim user As Object = cmd.ExecuteScalar
        If user Is Nothing Then
            MessageBox.Show("Invalid User or Password", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The user id is taken from the matching row, not from the typed text, and both globals
        ' are set before MainForm is shown.
        P_user = user.ToString
        acadamicyear = AcademicYearComboBox.Text
        Me.Hide()
        MainForm.Show()
    End Sub

    Private Sub CancelButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton1.Click
        Me.Close()
    End Sub
End Class
