Partial Public Class frmschoolname
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These grids are declared WithEvents so that Handles clauses in the other parts of this class
    ''' can bind to their events, such as SubjectListDataGridView.CellEndEdit.
    ''' </summary>
    Private WithEvents ClassDataGridView As System.Windows.Forms.DataGridView
    Private WithEvents SectionDataGridView As System.Windows.Forms.DataGridView
    Private WithEvents SubjectListDataGridView As System.Windows.Forms.DataGridView

    Private Sub ButSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSave.Click

        ' TT is late-bound and holds the insert's row count. It is read only after the Try,
        ' because the Catch exits the sub.
        Dim TT
        ' The delete and the insert go together: if the insert fails, the old record stays.
        Dim trans As OleDb.OleDbTransaction = myCon.BeginTransaction
        Try
            myCmd = New OleDb.OleDbCommand("delete from schoolname", myCon, trans)
            myCmd.ExecuteNonQuery()

            ' The logo is stored as a BinaryFormatter serialization of the Image, the same format
            ' frmschoolname_Load deserializes. With no image the stream stays empty, so a
            ' zero-length array is saved.
            Dim mm As New IO.MemoryStream
            Dim dd As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Dim b As Byte()
            If (LogoPictureBox.Image Is Nothing) Then
            Else
                dd.Serialize(mm, LogoPictureBox.Image)
            End If

            b = mm.ToArray
            ' OleDb binds these parameters by position, so they are added in the same order as the
            ' column list.
            myCmd = New OleDb.OleDbCommand("insert into schoolname(schname,address1,address2,cityortown,phonenum,email,logo,website) values(@schname,@address1,@address2,@cityortown,@phonenum,@email,@logo,@website)", myCon, trans)
            myCmd.Parameters.AddWithValue("@schname", txtSCHOOL.Text)
            myCmd.Parameters.AddWithValue("@address1", txtadd.Text)
            myCmd.Parameters.AddWithValue("@address2", txtadd1.Text)
            myCmd.Parameters.AddWithValue("@cityortown", txtplace.Text)
            myCmd.Parameters.AddWithValue("@phonenum", txtphone.Text)
            myCmd.Parameters.AddWithValue("@email", txtemail.Text)
            myCmd.Parameters.AddWithValue("@logo", b)
            myCmd.Parameters.AddWithValue("@website", WebsiteTextBox.Text)
            TT = myCmd.ExecuteNonQuery
            trans.Commit()
        Catch ex As Exception
            ' Rollback also restores the rows removed by the delete, because both commands ran on
            ' trans.
            trans.Rollback()
            MessageLabel.Text = ex.Message
            Exit Sub
        End Try
        ' The success message and the SchoolInfoClass.GetSchool call happen only when exactly one
        ' row was inserted.
        If TT = 1 Then

            MessageLabel.Text = "School Information Updated. Please Re login to view changes."
            SchoolInfoClass.GetSchool()
        Else

        End If
    End Sub

    ''' <summary>
    ''' On a first login, closing this form opens the users form as a modal dialog. DoEvents lets
    ''' the hide take effect before ShowDialog blocks.
    ''' </summary>
    Private Sub frmschoolname_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If m_FirstLogin Then
            Me.Hide()
            Windows.Forms.Application.DoEvents()
            Dim x As New frmUsers
            x.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' On a first login the form refuses to close until schoolname and marksgrade both have rows.
    ''' It switches to the tab that needs data: tab 0 for the school, tab 5 for grades. Every branch
    ''' closes the shared reader before another command or a message runs on the shared connection.
    ''' </summary>
    Private Sub frmschoolname_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If m_FirstLogin Then
            myCmd = New OleDb.OleDbCommand("select * from schoolname", myCon)
            myReader = myCmd.ExecuteReader
            If myReader.HasRows Then
                myReader.Close()
                myCmd = New OleDb.OleDbCommand("select * from marksgrade", myCon)
                myReader = myCmd.ExecuteReader
                If myReader.HasRows Then
                    myReader.Close()
                    Dim settingsData As DataSet = New DataSet()
                    ' Settings.xml sits in the startup folder. The flag is the FirstLogin column
                    ' in the first row of its table "Data", and it is rewritten as "N" once both
                    ' checks pass.
                    settingsData.ReadXml(Application.StartupPath & "\Settings.xml")
                    settingsData.Tables("Data").Rows(0)("FirstLogin") = "N"
                    settingsData.WriteXml(Application.StartupPath & "\Settings.xml")

                Else
                    myReader.Close()
                    MessageBox.Show("Marks Grades required.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    TabControl1.SelectedIndex = 5
                    e.Cancel = True
                End If

            Else
                myReader.Close()
                MessageBox.Show("School Name and Address is required.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                TabControl1.SelectedIndex = 0
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frmschoolname_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtSCHOOL.Text = SchoolInfo.SchoolName
        txtadd.Text = SchoolInfo.Address1
        txtadd1.Text = SchoolInfo.Address2
        txtplace.Text = SchoolInfo.City
        txtphone.Text = SchoolInfo.PhoneNo
        txtemail.Text = SchoolInfo.EmailId
        ' The logo is decoded only when it is present and non-empty. An empty array, which
        ' ButSave_Click writes when there is no image, is skipped, so Deserialize is never handed
        ' an empty stream.
        If SchoolInfo.Logo Is Nothing = False Then


            Dim m As Byte() = SchoolInfo.Logo

            If m Is Nothing = False Then


                If m.Length > 0 Then
                    Dim mm1 As New IO.MemoryStream(m, True)
                    Dim dd1 As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
                    Dim c As Image = CType(dd1.Deserialize(mm1), Image)
                    LogoPictureBox.Image = c
                End If
            End If
        End If
        WebsiteTextBox.Text = SchoolInfo.Website


        ' The group list is loaded but kept hidden.
        Items_Add_Query("select grp from grp", ListView1, 0, ControlNameAddEnum.ListView)
        ListView1.Visible = False

        Items_Add(Me.cmbmedium, "medium", "medium", "medium")

        Items_Add_Query("select medium from medium", ListView7, 0, ControlNameAddEnum.ListView)

        Items_Add_Query("select ACADEMIC, STDATE, EDDATE from ACADEMIC order by ACADEMIC", ListView6, 0, ControlNameAddEnum.ListView, 2)
        ' marksgrade is loaded into myMarksGrades through the shared myAdapter. Its pending
        ' changes are what Button8_Click checks with HasChanges before it saves.
        myMarksGrades = New DataSet()
        myAdapter = New OleDb.OleDbDataAdapter("Select * from marksgrade", myCon)
        myAdapter.Fill(myMarksGrades)

        ' Only the current academic year is offered. The handler is then called directly, because
        ' setting Text in code does not raise SelectionChangeCommitted.
        YearETComboBox.Items.Add(acadamicyear)
        YearETComboBox.Text = acadamicyear
        YearETComboBox_SelectionChangeCommitted(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' With no group selected, SelectedItems(0) throws, and the Catch shows the message. The list
    ''' is reloaded only when exactly one row was deleted.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click

        Dim vcnt = 0
        Try
            myCmd = New OleDb.OleDbCommand("delete from grp where grp=@grp", myCon)
            myCmd.Parameters.AddWithValue("@grp", ListView1.SelectedItems(0).Text)
            vcnt = myCmd.ExecuteNonQuery()
            If vcnt = 1 Then
                Items_Add_Query("select grp from grp", ListView1, 0, ControlNameAddEnum.ListView)
            End If
        Catch ex As Exception
            MessageLabel.Text = ex.Message
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' myCls is the DataSet bound to ClassDataGridView when tab 2 is entered. The grid's edits
        ' are saved from it, and the message appears only when the count is positive.
        If ClsClass.SaveClasses(myCls) > 0 Then
            MessageLabel.Text = "Data Updated Successfully"
        End If

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Cell 0 holds the class key that ClsClass.Delete removes. The tab handler then reloads
        ' both the classes grid and the sections grid from the database.
        If ClassDataGridView.CurrentRow Is Nothing Then Exit Sub
        If ClsClass.Delete(CStr(ClassDataGridView.CurrentRow.Cells(0).Value)) > 0 Then
            MessageLabel.Text = "Data deleted successfully"
            TabControl1_SelectedIndexChanged(Nothing, Nothing)
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' mySec is the sections DataSet bound to SectionDataGridView on tab 2.
        If ClsClass.SaveSections(mySec) > 0 Then
            MessageLabel.Text = "Data Updated Successfully"
        End If
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click


        Dim vcnt = 0
        Try
            myCmd = New OleDb.OleDbCommand("delete from sec where sec=@sec", myCon)
            ' The section is deleted by the value in cell 0. If no row is current, the
            ' NullReferenceException is caught and shown. An exact count of one triggers the
            ' reload.
            myCmd.Parameters.AddWithValue("@sec", Convert.ToString(SectionDataGridView.CurrentRow.Cells(0).Value))
            vcnt = myCmd.ExecuteNonQuery()
            If vcnt = 1 Then
                TabControl1_SelectedIndexChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Digtal School")
        End Try
    End Sub

    Private Sub ButSubject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSubject.Click
        If cmbmedium.SelectedIndex < 0 Then
            MessageBox.Show("Medium should be selected", "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        If cmbyear.SelectedIndex < 0 Then
            MessageBox.Show("Class should be selected", "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        ' ss starts with the current class, and each saved copy adds "name, ". The final Substring
        ' drops the trailing ", ", so "5, " plus "6, " displays as "5, 6".
        Dim ss As String = cmbyear.Text & ", "
        ' Rows missing orderNo are numbered 1, 2 and so on in table order. Rows that already have
        ' an orderNo keep it and do not advance the counter.
        Dim vcounter As Integer = 1
        ' Rows with no SUBJECT are left untouched. Every other row gets defaults: a
        ' three-character short name, IncInPer "Y", MaxMarks 100 and passMarks 35.
        For Each dr As DataRow In mySubjects.Rows
            If IsDBNull(dr("SUBJECT")) = False Then
                If IsDBNull(dr("ShortName")) Then
                    If dr("SUBJECT").ToString.Length >= 3 Then
                        dr("ShortName") = dr("SUBJECT").ToString.Substring(0, 3)
                    Else
                        dr("ShortName") = dr("SUBJECT").ToString
                    End If
                End If
                If IsDBNull(dr("IncInPer")) Then
                    dr("IncInPer") = "Y"
                End If
                If IsDBNull(dr("MaxMarks")) Then
                    dr("MaxMarks") = 100
                End If
                If IsDBNull(dr("passMarks")) Then
                    dr("passMarks") = 35
                End If
                If IsDBNull(dr("orderNo")) Then
                    dr("orderNo") = vcounter
                    vcounter += 1
                End If
            End If
        Next
        ' The copy is taken after the defaults are filled and before SaveSubjects runs, so every
        ' class copy starts from the same filled values.
        Dim m As DataTable = mySubjects.Copy
        If SubjectListClass.SaveSubjects(mySubjects) Then
            For Each chkVar As ListViewItem In SaveAsClassesListView.CheckedItems
                ' A new table is built for each checked class, because a DataRow can belong to
                ' only one DataTable. Rows are created with NewRow and filled value by value.
                Dim TTable As DataTable = New DataTable
                TTable.Columns.Add("ID", GetType(System.Int32))
                TTable.Columns.Add("GRP", GetType(System.String))
                TTable.Columns.Add("YR", GetType(System.String))
                TTable.Columns.Add("SUBJECT", GetType(System.String))
                TTable.Columns.Add("MEDIUM", GetType(System.String))
                TTable.Columns.Add("acyear", GetType(System.String))
                TTable.Columns.Add("MaxMarks", GetType(System.Int32))
                TTable.Columns.Add("orderNo", GetType(System.Int32))
                TTable.Columns.Add("IncInPer", GetType(System.String))
                TTable.Columns.Add("passMarks", GetType(System.Int32))
                TTable.Columns.Add("ShortName", GetType(System.String))

                Dim xRow As DataRow
                For Each ro As DataRow In m.Rows
                    xRow = TTable.NewRow
                    xRow("ID") = ro("ID")
                    xRow("GRP") = ro("GRP")
                    ' Each copied row keeps the source values, except YR, which becomes the
                    ' checked class.
                    xRow("YR") = chkVar.Text
                    xRow("SUBJECT") = ro("SUBJECT")
                    xRow("MEDIUM") = ro("MEDIUM")
                    xRow("acyear") = ro("acyear")
                    xRow("MaxMarks") = ro("MaxMarks")
                    xRow("orderNo") = ro("orderNo")
                    xRow("IncInPer") = ro("IncInPer")
                    xRow("passMarks") = ro("passMarks")
                    xRow("ShortName") = ro("ShortName")
                    TTable.Rows.Add(xRow)
                Next
                ' Only the classes whose copy was saved are named.
                If SubjectListClass.SaveSubjects(TTable) Then ss = ss & chkVar.Text & ", "
            Next
            ' This runs whenever the first save succeeds, even if every copy failed. In that case
            ' only the current class is listed.
            MessageBox.Show("Subject List Saved For the Class(s) " & ss.Substring(0, ss.Length - 2), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The handler is called directly so the subject grid and the class lists reload from
            ' the database after the save.
            cmbyear_SelectionChangeCommitted(Nothing, Nothing)
        End If
    End Sub

End Class
