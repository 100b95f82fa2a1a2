' Maintains the school setup tabs: class subjects per class and medium, media, academic years,
' exam types, subject lists, classes, sections and grades. Several handlers build a parameterized
' OleDbCommand on the shared ModDatabase.myCon, store it in ModDatabase.myCmd, and check the
' affected-row count before reloading the matching list through Items_Add_Query. The exam-type
' handlers instead open their own connection from ConnectionClass.GetConnection inside a Using
' block. TabControl1_SelectedIndexChanged loads each tab's data when that tab is shown, so the
' combos and tables other handlers read, such as cmbyear, cmbmedium and mySubjectLists, are filled
' there first. Class-subject lists start with every subject and then have the subjects already
' assigned to the chosen class and medium removed.
Partial Public Class frmschoolname
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ' Both combos must have text, because the exam check and the reload that follow filter on
        ' class and medium together.
        If cmbyear.Text = "" Or cmbmedium.Text = "" Then
            MessageLabel.Text = "Please Select The Required Fileds"
            Exit Sub
        End If
        ' With no selection the click does nothing. When a row is selected, its Text is the
        ' subject ID and SubItems(1) is the subject name, matching the "select ID,SUBJECT" that
        ' listcls uses to fill ListView5.
        If ListView5.SelectedItems.Count > 0 Then
            ' The shared reader is closed first so the new command can run on the same shared
            ' connection. OleDb allows only one open reader per connection.
            ModDatabase.myReader.Close()
            ' OleDb binds "?" placeholders by position, not by name, so the three AddWithValue
            ' calls must stay in the order subject, cls, medium.
            Dim countCmd As New OleDb.OleDbCommand("select count(*) from exam_master where subject=? and cls=? and medium=?", ModDatabase.myCon)
            countCmd.Parameters.AddWithValue("?", ListView5.SelectedItems(0).SubItems(1).Text)
            countCmd.Parameters.AddWithValue("?", cmbyear.Text)
            countCmd.Parameters.AddWithValue("?", cmbmedium.Text)
            ModDatabase.myCmd = countCmd
            Dim s As Object
            s = ModDatabase.myCmd.ExecuteScalar
            ' ExecuteScalar returns the count as an Object, and the comparison is late-bound. If
            ' any exam for this class and medium uses the subject, for example a count of 2, the
            ' delete is refused.
            If s > 0 Then
                MsgBox("Subject Found In Exams", MsgBoxStyle.Critical, "Digtal School")
                Exit Sub
            End If


            Dim deleteSql As String
            Dim deletedRows As Object
            Try
                deleteSql = "delete from subject where ID=?"
                Dim deleteCommand As New OleDb.OleDbCommand(deleteSql, ModDatabase.myCon)
                deleteCommand.Parameters.AddWithValue("?", ListView5.SelectedItems(0).Text)
                ModDatabase.myCmd = deleteCommand

                deletedRows = ModDatabase.myCmd.ExecuteNonQuery
                ' The list is refreshed only when exactly one row was deleted. If the ID matched
                ' no row, nothing is shown and the list is left as it was.
                If deletedRows = 1 Then
                    listcls()
                    Exit Sub
                End If
            Catch ex As Exception
                ' Any database error stops the delete, and its message is shown in the label
                ' rather than in a dialog.
                MessageLabel.Text = ex.Message
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Reloads ListView5 with the subjects assigned to the selected class and medium. It then
    ''' rebuilds the "Not Assigned" list so that it holds only the subjects missing from ListView5.
    ''' </summary>
    Private Sub listcls()

        ' The two combo values are embedded as quoted literals through SqlTextLiteral instead of
        ' parameters. An empty combo gives YR='' or MEDIUM='', which matches only rows holding an
        ' empty value.
        Items_Add_Query("select ID,SUBJECT from SUBJECT where YR=" & SqlTextLiteral(cmbyear.Text) & " and MEDIUM=" & SqlTextLiteral(cmbmedium.Text), ListView5, 0, Mod_Main.ControlNameAddEnum.ListView, 1)
        FillClassSubjects()
        For Each ls As ListViewItem In ListView5.Items
            ' FindItemWithText with includeSubItems True and start index 0 returns the first item
            ' whose text starts with the assigned name. Only that one item is removed for each
            ' assigned subject.
            Dim ss As ListViewItem = ClassSubejctsListView.FindItemWithText(ls.SubItems(1).Text, True, 0)
            If Not ss Is Nothing Then
                ss.Remove()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Wraps a value in single quotes and doubles any quote inside it, so "Grade 1's" becomes
    ''' "'Grade 1''s'". A Nothing value becomes "''".
    ''' </summary>
    Private Shared Function SqlTextLiteral(ByVal value As String) As String
        Return "'" & If(value, String.Empty).Replace("'", "''") & "'"
    End Function

    Private Sub cmbmedium_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmedium.SelectedIndexChanged
        ' Because the test uses Or, the reload runs when either combo has text, even if the other
        ' one is still empty.
        If cmbmedium.Text <> "" Or cmbyear.Text <> "" Then
            listcls()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds one medium. MEDIUM is inserted with a single positional value, so the table is expected
    ''' to take one column in that position.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If txtmedium.Text = "" Then
            MessageLabel.Text = "Plese Fill Medium"
            Exit Sub
        End If
        Dim s As Object
        Dim insertCmd As New OleDb.OleDbCommand("insert into MEDIUM values(?)", ModDatabase.myCon)
        insertCmd.Parameters.AddWithValue("?", txtmedium.Text)
        ModDatabase.myCmd = insertCmd
        s = ModDatabase.myCmd.ExecuteNonQuery
        ' Only a one-row insert clears the box, reloads ListView7 and puts focus back, ready for
        ' the next entry.
        If s = 1 Then
            txtmedium.Text = ""
            Items_Add_Query("select MEDIUM from MEDIUM", ListView7, 0, Mod_Main.ControlNameAddEnum.ListView, 0)
            txtmedium.Focus()
        End If
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Dim s As Object
        Try
            Dim deleteCmd As New OleDb.OleDbCommand("delete from medium where medium=?", ModDatabase.myCon)
            ' With nothing selected, SelectedItems(0) throws. The Catch turns that into a message
            ' box, and nothing is deleted.
            deleteCmd.Parameters.AddWithValue("?", ListView7.SelectedItems(0).Text)
            ModDatabase.myCmd = deleteCmd

            s = ModDatabase.myCmd.ExecuteNonQuery
            ' ListView7 is reloaded only when exactly one medium row was removed.
            If s = 1 Then
                Items_Add_Query("select MEDIUM from MEDIUM", ListView7, 0, Mod_Main.ControlNameAddEnum.ListView, 0)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Digtal School")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the assigned and not-assigned subject lists. It has no Handles clause, so it runs
    ''' only when wired to an event elsewhere.
    ''' </summary>
    Private Sub Cmbgroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        listcls()
    End Sub
    ''' <summary>
    ''' Fills ClassSubjectsListView, the subjects still to add to the class, with every subject,
    ''' showing its name and short name.
    ''' </summary>
    Private Sub FillSubjects()
        ClassSubjectsListView.Items.Clear()
        Dim mylist As ListViewItem
        Dim mydt As DataTable = SubjectListClass.GetSubjects
        For Each myr As DataRow In mydt.Rows
            mylist = ClassSubjectsListView.Items.Add(myr("SubjectName").ToString())
            mylist.SubItems.Add(myr("ShortName").ToString)
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the class-subject editor for the chosen class and medium. The grid is unbound
    ''' first, then ClassSubjectsListView is filled with all subjects, and mySubjects is loaded and
    ''' bound. Finally the list of other classes that the subjects can be saved to is filled.
    ''' </summary>
    Private Sub cmbyear_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbyear.SelectionChangeCommitted
        SubjectsDataGridView.DataSource = Nothing
        ' SelectedIndex is -1 when nothing is chosen, and the grid is then left unbound.
        If cmbyear.SelectedIndex >= 0 Then
            FillSubjects()

            mySubjects = SubjectListClass.GetSubjectsByClass(cmbmedium.Text, cmbyear.Text)
            ' When the class has no subjects, the empty branch leaves every subject in
            ' ClassSubjectsListView.
            If mySubjects.Rows.Count <= 0 Then
            Else
                For Each s As DataRow In mySubjects.Rows
                    ' FindItemWithText without the subitem flag matches by prefix on the item
                    ' text, and removes the first match for each assigned subject.
                    Dim ss As ListViewItem = ClassSubjectsListView.FindItemWithText(s("subject").ToString)
                    If Not ss Is Nothing Then
                        ss.Remove()
                    End If
                Next
            End If



            ' Column defaults apply to rows added later, for example new rows entered in the grid.
            ' Those rows get group "Gen" and the current class, medium and academic year without
            ' the user typing them.
            mySubjects.Columns("GRP").DefaultValue = "Gen"
            mySubjects.Columns("YR").DefaultValue = cmbyear.Text
            mySubjects.Columns("MEDIUM").DefaultValue = cmbmedium.Text
            mySubjects.Columns("acyear").DefaultValue = Mod_Main.acadamicyear

            ' AutoGenerateColumns is turned off so only the designer-defined columns appear, even
            ' though mySubjects holds extra columns such as GRP and acyear.
            SubjectsDataGridView.AutoGenerateColumns = False
            SubjectsDataGridView.DataSource = mySubjects
            FillReadOnlyColumnColor(SubjectsDataGridView)

            Dim myt As DataTable = SubjectListClass.GetFreeClasses(cmbmedium.Text)
            SaveAsClassesListView.Items.Clear()
            For Each r As DataRow In myt.Rows
                ' The class being edited is left out, so the "save as" targets are only the other
                ' free classes for this medium.
                If r("cls").ToString <> cmbyear.Text Then
                    SaveAsClassesListView.Items.Add(r("cls").ToString)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds an academic year with its start and end dates taken from the two date pickers.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If txtacdyr.Text = "" Then
            MessageLabel.Text = "Plese Fill Academic Year"
            Exit Sub
        End If
        Dim a As Object
        Try
            Dim insertCmd As New OleDb.OleDbCommand("insert into ACADEMIC values(?,?,?)", ModDatabase.myCon)
            insertCmd.Parameters.AddWithValue("?", txtacdyr.Text)
            ' CStr turns each Date into a string using the current culture's format, so the stored
            ' text depends on the machine's regional settings.
            insertCmd.Parameters.AddWithValue("?", CStr(DateTimePicker1.Value.Date))
            insertCmd.Parameters.AddWithValue("?", CStr(DateTimePicker2.Value.Date))
            ModDatabase.myCmd = insertCmd
            a = ModDatabase.myCmd.ExecuteNonQuery
            If a = 1 Then
                txtacdyr.Text = ""
                ' The trailing argument 2 goes with the three-column select that fills ListView6
                ' (name, start date, end date).
                Items_Add_Query("select ACADEMIC, STDATE, EDDATE from ACADEMIC", ListView6, 0, Mod_Main.ControlNameAddEnum.ListView, 2)
                txtacdyr.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Dim s As Object
        Try
            ' Deletes the academic year whose name is the Text of the selected ListView6 item.
            ' With no selection, the indexer throws, and the Catch shows that error.
            Dim deleteCmd As New Data.OleDb.OleDbCommand("delete from ACADEMIC where ACADEMIC=?", ModDatabase.myCon)
            deleteCmd.Parameters.AddWithValue("?", ListView6.SelectedItems(0).Text)
            ModDatabase.myCmd = deleteCmd

            s = ModDatabase.myCmd.ExecuteNonQuery
            If s = 1 Then
                Items_Add_Query("select ACADEMIC, STDATE, EDDATE from ACADEMIC", ListView6, 0, Mod_Main.ControlNameAddEnum.ListView, 2)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            Exit Sub
        End Try

    End Sub


    ''' <summary>
    ''' Each tab change reloads that tab's data. Reassigning mySubjectLists, myCls, mySec or
    ''' myGrades binds fresh tables, so unsaved edits in the old ones are no longer shown.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 0 Then
            Exit Sub

        ElseIf TabControl1.SelectedIndex = 1 Then
            mySubjectLists = SubjectListClass.GetSubjectLists()

            SubjectListDataGridView.AutoGenerateColumns = False
            ' The grid binds to the first table of the DataSet returned by GetSubjectLists.
            ' SaveSubjectButton_Click later validates and saves that same mySubjectLists.
            SubjectListDataGridView.DataSource = mySubjectLists.Tables(0)
        ElseIf TabControl1.SelectedIndex = 2 Then
            myCls = ClsClass.GetClasses()

            ClassDataGridView.AutoGenerateColumns = False
            ClassDataGridView.DataSource = myCls.Tables(0)

            mySec = ClsClass.GetSections()

            SectionDataGridView.AutoGenerateColumns = False
            SectionDataGridView.DataSource = mySec.Tables(0)

        ElseIf TabControl1.SelectedIndex = 3 Then

            ' Fills the class and medium combos that listcls, the subject-delete handler and
            ' cmbyear_SelectionChangeCommitted read.
            Items_Add_Query("select cls from cls", cmbyear, 0, Mod_Main.ControlNameAddEnum.ComboBox, 0)
            Items_Add_Query("select MEDIUM from MEDIUM", cmbmedium, 0, Mod_Main.ControlNameAddEnum.ComboBox, 0)
            FillClassSubjects()
        ElseIf TabControl1.SelectedIndex = 4 Then
            ' Default academic-year span: it starts in the current year and ends in the following
            ' year, using the fixed month and day values shown.
            DateTimePicker1.Value = DateSerial(Date.Now.Year, 6, 15)
            DateTimePicker2.Value = DateSerial(Date.Now.Year + 1, 4, 30)
        ElseIf TabControl1.SelectedIndex = 5 Then
            Items_Add_Query("select cls from cls", ClassComboBox, 0, Mod_Main.ControlNameAddEnum.ComboBox, 0)
            Items_Add_Query("select MEDIUM from MEDIUM", MediumComboBox, 0, Mod_Main.ControlNameAddEnum.ComboBox, 0)
            myGrades = ExamNamesClass.ExamGrades_Blank()

            GradesDataGridView.AutoGenerateColumns = False
            GradesDataGridView.DataSource = myGrades
        ElseIf TabControl1.SelectedIndex = 7 Then
            ' cmbexam_SelectionChangeCommitted ignores its arguments, so it can be called here
            ' with Nothing.
            cmbexam_SelectionChangeCommitted(Nothing, Nothing)

        End If
    End Sub
    ''' <summary>
    ''' Fills ClassSubejctsListView, the "Not Assigned" list, with every subject name, before the
    ''' assigned ones are removed.
    ''' </summary>
    Private Sub FillClassSubjects()
        Dim myl As DataTable = SubjectListClass.GetSubjects
        ' The list is cleared before filling, so repeated calls do not add duplicates.
        ClassSubejctsListView.Items.Clear()
        For Each r As DataRow In myl.Rows
            ClassSubejctsListView.Items.Add(r("SubjectName"))
        Next
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves grade changes only when the DataSet reports pending changes. The OleDbCommandBuilder
    ''' is attached to the adapter, and it generates the insert, update and delete commands from the
    ''' "Select * from marksgrade" text at Update time.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If myMarksGrades.HasChanges = True Then
            myAdapter = New OleDb.OleDbDataAdapter("Select * from marksgrade", myCon)
            Dim commandBuilder As New OleDb.OleDbCommandBuilder(myAdapter)
            myAdapter.Update(myMarksGrades.Tables(0))
            MessageLabel.Text = "Grades Data Saved Successfully"
        Else
            MessageLabel.Text = "Invalid Changes"
        End If

    End Sub
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub SaveMMButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub YearETComboBox_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YearETComboBox.SelectionChangeCommitted
    End Sub

    ''' <summary>
    ''' Button12 works in two modes, chosen by its caption. "Save" inserts a new exam type. Any
    ''' other caption, set to "Modify" by a list selection, renames the exam type whose id is held
    ''' in pk_et_id.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        If ExamTypeTextBox.Text = String.Empty Then
            MessageBox.Show("Exam Type required", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Try
            ' Using disposes the private connection on every exit, including the early Exit Sub in
            ' Modify mode and exceptions caught below.
            Using p_cn As OleDb.OleDbConnection = ConnectionClass.GetConnection
                If Button12.Text = "Save" Then
                    Dim p_cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("Select exam_list from exam_list where exam_list=@exam_list", p_cn)
                    p_cmd.Parameters.AddWithValue("@exam_list", ExamTypeTextBox.Text)

                    p_cn.Open()
                    ' ExecuteScalar returns Nothing when no row matches, so Nothing here means the
                    ' name is new. Any returned value means the name already exists.
                    Dim p_ret As Object = p_cmd.ExecuteScalar
                    If p_ret Is Nothing Then
                        p_cmd = New OleDb.OleDbCommand("Insert into exam_list(exam_list) values(@exam_list)", p_cn)
                        p_cmd.Parameters.AddWithValue("@exam_list", ExamTypeTextBox.Text)

                        Dim p_ret1 As Long = p_cmd.ExecuteNonQuery
                        If p_ret1 > 0 Then
                            p_cn.Close()
                            p_cn.Open()
                            YearETComboBox_SelectionChangeCommitted(Nothing, Nothing)
                        End If
                    Else
                        MessageBox.Show("Exam Type already exists", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End If

                Else

                    ' In Modify mode, the stored id is checked first. If the row is gone, the
                    ' handler stops before starting a transaction.
                    Dim p_cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("Select exam_list from exam_list Where id=@id", p_cn)
                    p_cmd.Parameters.AddWithValue("@id", pk_et_id)
                    p_cn.Open()
                    Dim p_ret As Object = p_cmd.ExecuteScalar
                    If p_ret Is Nothing Then
                        MessageBox.Show("Invalid Exam Type", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        Exit Sub
                    End If
                    ' Both updates run in one transaction. The exam_list name and every
                    ' exam_master row that still uses the old name change together, or neither
                    ' changes if an exception stops the code before Commit.
                    Dim p_tr As OleDb.OleDbTransaction = p_cn.BeginTransaction
                    p_cmd = New OleDb.OleDbCommand("Update exam_list set exam_list=@exam_list where id=@pk_et_id", p_cn, p_tr)
                    p_cmd.Parameters.AddWithValue("@exam_list", ExamTypeTextBox.Text)
                    p_cmd.Parameters.AddWithValue("@pk_et_id", pk_et_id)
                    Dim p_ret2 As Long = p_cmd.ExecuteNonQuery
                    p_cmd = New OleDb.OleDbCommand("Update exam_master set examtype=@examtype where examtype=@examtype1", p_cn, p_tr)
                    p_cmd.Parameters.AddWithValue("@examtype", ExamTypeTextBox.Text)
                    ' The old name is read from the still-selected ExamTypesListView item. That
                    ' means the selection must not change between choosing the row and clicking
                    ' Modify.
                    p_cmd.Parameters.AddWithValue("@examtype1", ExamTypesListView.SelectedItems(0).SubItems(1).Text)
                    p_cmd.ExecuteNonQuery()
                    p_tr.Commit()
                    ' Button12 goes back to "Save" mode only when the exam_list row was actually
                    ' updated.
                    If p_ret2 > 0 Then
                        p_cn.Close()
                        p_cn.Open()

                        Button12.Text = "Save"
                        YearETComboBox_SelectionChangeCommitted(Nothing, Nothing)
                    End If
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Choosing an exam type stores its id in pk_et_id, copies its name into the text box and
    ''' switches Button12 into Modify mode.
    ''' </summary>
    Private Sub ExamTypesListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExamTypesListView.SelectedIndexChanged
        If ExamTypesListView.SelectedItems.Count > 0 Then
            pk_et_id = ExamTypesListView.SelectedItems(0).Text
            ExamTypeTextBox.Text = ExamTypesListView.SelectedItems(0).SubItems(1).Text
            Button12.Text = "Modify"
        End If
    End Sub

    ''' <summary>
    ''' Resets the editor to Save mode and reloads the exam types with id in column 0 and name in
    ''' column 1. That is the layout the other exam-type handlers read through Text and SubItems(1).
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click

        ExamTypeTextBox.Text = ""
        Button12.Text = "Save"
        ExamTypeTextBox.Focus()
        Mod_Main.Items_Add_Query("select id, exam_list from exam_list", ExamTypesListView, 0, Mod_Main.ControlNameAddEnum.ListView, 1)
    End Sub

    Private Sub DeleteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem1.Click
        If ExamTypesListView.SelectedItems.Count <= 0 Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure you want to delete", "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            Try
                Using p_cn As OleDb.OleDbConnection = ConnectionClass.GetConnection
                    ' The delete is blocked only by exam_master rows for the academic year in
                    ' YearETComboBox. Rows for the same exam type in other years do not stop it.
                    Dim p_cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("Select id from exam_master Where acyear=@acyear and examtype=@examtype", p_cn)
                    p_cmd.Parameters.AddWithValue("@acyear", YearETComboBox.Text)
                    p_cmd.Parameters.AddWithValue("@examtype", ExamTypesListView.SelectedItems(0).SubItems(1).Text)
                    p_cn.Open()
                    Dim p_ret As Object = p_cmd.ExecuteScalar
                    If p_ret Is Nothing Then
                        p_cmd = New OleDb.OleDbCommand("Delete from exam_list where id=@pk_et_id", p_cn, myTrans)
                        p_cmd.Parameters.AddWithValue("@pk_et_id", ExamTypesListView.SelectedItems(0).Text)
                        Dim p_ret1 As Long = p_cmd.ExecuteNonQuery
                        If p_ret1 > 0 Then
                            p_cn.Close()
                            p_cn.Open()
                            YearETComboBox_SelectionChangeCommitted(Nothing, Nothing)
                        End If
                    Else
                        MessageBox.Show("Exam Master data exists", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End If
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub MediumMMComboBox_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmbexam_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SubjectListClass.GetGroupSubjects(cmbmedium.Text)

    End Sub
    Private Sub cmbsubject_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cmbexam_SelectionChangeCommitted(Nothing, Nothing)
    End Sub

    Private Sub ButClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MessageLabel.Text = ""
    End Sub

    ''' <summary>
    ''' The Bitmap is built straight from the chosen file, so that file stays locked while the image
    ''' is in use.
    ''' </summary>
    Private Sub BrowseLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BrowseLinkLabel.LinkClicked

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        LogoPictureBox.Image = New Bitmap(OpenFileDialog1.FileName)
    End Sub

    Private Sub DeleteLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DeleteLinkLabel.LinkClicked
        LogoPictureBox.Image = Nothing
    End Sub

    ''' <summary>
    ''' Validates the subject-list table before saving. The save then goes through
    ''' SubjectListClass.SaveSubjectLists.
    ''' </summary>
    Private Sub SaveSubjectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSubjectButton.Click
        Dim nU As Boolean = False
        ' Every row needs values in its first two columns. One empty cell blocks the whole save.
        ' A deleted row has no values to check.
        For Each r As DataRow In mySubjectLists.Tables(0).Rows
            If r.RowState = DataRowState.Deleted Then
            ElseIf IsDBNull(r(0)) = True Then
                nU = True
            ElseIf IsDBNull(r(1)) = True Then
                nU = True
            End If
        Next

        ' The loop does not stop at the first bad row. The flag stays set, so a single invalid row
        ' blocks the whole save.
        If nU = True Then MessageBox.Show("Invalid Data", "", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub

        ' A return of 0 shows nothing, so the label keeps whatever message it had before.
        If SubjectListClass.SaveSubjectLists(mySubjectLists) > 0 Then
            MessageLabel.Text = "Data Updated Successfully"
        End If
    End Sub
    ''' <summary>
    ''' Fills SubjectsListView with one item per subject name from GetSubjects, clearing it first so
    ''' repeated calls do not duplicate.
    ''' </summary>
    Private Sub FillSubjectsListView()
        Dim mydt As DataTable = SubjectListClass.GetSubjects
        SubjectsListView.Items.Clear()
        For Each myr As DataRow In mydt.Rows
            SubjectsListView.Items.Add(myr("SubjectName"))
        Next
    End Sub
    Private Sub DeleteToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem2.Click
        If MessageBox.Show("Are you sure you want to delete", "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' The first cell of the current grid row is passed as the key to delete. After a
            ' successful delete, the tab handler is called again. It reads
            ' TabControl1.SelectedIndex, so it reloads the tab that is on screen.
            If SubjectListClass.Delete(SubjectListDataGridView.CurrentRow.Cells(0).Value) > 0 Then
                TabControl1_SelectedIndexChanged(Nothing, Nothing)
            End If
        End If

    End Sub

    Private Sub DeleteToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem3.Click

    End Sub
    Private Sub MaxCheckAllLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub
    Private Sub ClassSubjectCheckAllLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ClassSubjectCheckAllLinkLabel.LinkClicked
        ' The link's own caption holds the toggle state. Each click checks or unchecks every item
        ' in ClassSubjectsListView and flips the caption.
        If ClassSubjectCheckAllLinkLabel.Text = "Check All" Then
            ClassSubjectCheckAllLinkLabel.Text = "Uncheck All"
            For Each li As ListViewItem In ClassSubjectsListView.Items
                li.Checked = True
            Next
        Else
            ClassSubjectCheckAllLinkLabel.Text = "Check All"
            For Each li As ListViewItem In ClassSubjectsListView.Items
                li.Checked = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Closes and reopens the shared myCon, which ends any state left on that connection before the
    ''' year refresh is called.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        myCon.Close()
        myCon.Open()
        YearETComboBox_SelectionChangeCommitted(Nothing, Nothing)
    End Sub

End Class
