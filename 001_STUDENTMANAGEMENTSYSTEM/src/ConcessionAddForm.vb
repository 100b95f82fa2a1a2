''' <summary>
''' Records a concession amount and remarks for one admission number, either inserting a new record
''' or updating an existing one through ConcessionsClass. The caller sets AdminNo1 for display and
''' AdminNo as the stored key before the form loads. Picking a record through ConcessionViewForm
''' puts its id in AdminNoTextBox.Tag and sets ShowButton's caption to "Modify". ShowButton_Click
''' reads that caption to choose between Modify and Insert, and Button1 puts the form back into
''' insert mode.
''' </summary>
Public Class ConcessionAddForm
    Public AdminNo1 As String
    Public AdminNo As Integer

    Private Sub ConcessionAddForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AdminNoTextBox.Text = AdminNo1
    End Sub

    Private Sub ShowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButton.Click
        ' Only the text box is checked; the admin number actually saved comes from the AdminNo
        ' field.
        If AdminNoTextBox.Text = String.Empty Then
            MessageBox.Show("Admin No is required", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If ConcessionTextBox.Text = String.Empty Then
            MessageBox.Show("Concession is required", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim C As New Concessions_Properties

        C.admin_No = AdminNo
        C.academicyear = acadamicyear
        C.concessionAmount = Convert.ToDouble(ConcessionTextBox.Text)
        C.remarks = ConcessionRemarksTextBox.Text
        C.tDate = Date.Now.Date

        ' The button caption acts as the mode flag: "Modify" only after a record was chosen
        ' through ViewButton.
        If ShowButton.Text = "Modify" Then
            C.id = CInt(AdminNoTextBox.Tag)
            If ConcessionsClass.Modify(C) > 0 Then
                MessageBox.Show("Data Modified", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Close()
            Else
                MessageBox.Show("Concession already exists", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            If ConcessionsClass.Insert(C) > 0 Then
                MessageBox.Show("Data Saved", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Close()
            Else
                MessageBox.Show("Concession already exists", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    Private Sub ViewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewButton.Click
        Dim CV As New ConcessionViewForm
        CV.AdminNo = AdminNo
        CV.ShowDialog()

        ' ConsId stays 0 when the dialog closes without a choice, so the form keeps its current
        ' mode.
        If CV.ConsId <> 0 Then
            Dim dt As DataTable
            dt = ConcessionsClass.GetConcessionsById(CV.ConsId)
            If dt.Rows.Count > 0 Then
                AdminNoTextBox.Tag = CV.ConsId
                ConcessionTextBox.Text = CStr(dt.Rows(0)("concessionAmount"))
                ConcessionRemarksTextBox.Text = CStr(dt.Rows(0)("remarks"))
                ShowButton.Text = "Modify"
            End If
        End If
        CV.Dispose()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The old id left in Tag does no harm, because only the Modify branch reads it.
        ShowButton.Text = "Save"
        ConcessionTextBox.Clear()
        ConcessionRemarksTextBox.Clear()
    End Sub
End Class
