Imports Xunit

''' <summary>
''' Extra fees and transport fees: entry, month view and edit of extra fees; entry and edit of
''' transport fees. No menu opens these screens, so each test opens its screen directly.
''' </summary>
Public Class ExtraTransportTests
    Implements IDisposable

    ''' <summary>
    ''' Each test reads the message box texts gathered here through Messages and registers dialog
    ''' actions in Dialogs, keyed by the form's type name; Dispose releases the watcher so it does
    ''' not outlast the test.
    ''' </summary>
    Private ReadOnly w As New MessageWatcher

    ' Year June 2026 to May 2027; class 1 section A holds A1 and A2, class 2 holds B1. Route R1 has
    ' stops P1 (300) and P2 (400), route R2 has P3 (500).
    Public Sub New()
        ' This runs before any insert, so every row the tests count or list comes from this
        ' constructor or from the test itself.
        TestDb.Fresh()
        ' The academic year runs from 1 June 2026 to 31 May 2027. The month lists and instalment
        ' spreads below are judged against these bounds: June comes first in the month list, and a
        ' transport fee starting in March runs through May.
        Exec("insert into ACADEMIC values (?, ?, ?)", Year, #6/1/2026#, #5/31/2027#)
        Exec("insert into cls values ('1'), ('2')")
        Exec("insert into sec values ('A'), ('B')")
        ' Each entry is admission number:first name:class. Section is fixed to 'A' in the insert,
        ' so B1 sits in class 2 section A and stays out of the class 1 section A lists.
        For Each s In {"A1:Ravi:1", "A2:Asha:1", "B1:Bala:2"}
            Dim v = s.Split(":"c)
            Exec("insert into admission (admin_no1, academicyear, first_name, yea, sec) values (?, ?, ?, ?, 'A')", v(0), Year, v(1), v(2))
        Next
        ' Routes get fixed IDs so that the point rows can refer to them.
        Exec("insert into RouteMaster (ID, routeName) values (1, 'R1'), (2, 'R2')")
        ' Each point carries its route's ID, which is how choosing R1 narrows the point list to P1
        ' and P2. The amount is what each transport month stores, so P2 gives 400 and P3 gives
        ' 500.
        Exec("insert into PointMaster (ID, route, pointName, amount) values (1, 1, 'P1', 300), (2, 1, 'P2', 400), (3, 2, 'P3', 500)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        w.Dispose()
    End Sub

    <Fact>
    Public Sub ExtraEntry_NamesWhatIsMissing_TickedStudentsGetTheirInstalments()
        Dim f = Open(New frmFeeExtraEntry)
        ' The fields are filled one per Save: amount, instalment count, class, then section. The
        ' four messages show that each Save names only the first field still missing, in that
        ' order.
        f.SaveButton.PerformClick()
        f.InstAmountTextBox.Text = "500"
        f.SaveButton.PerformClick()
        f.NoofInstTextBox.Text = "4"
        f.SaveButton.PerformClick()
        Combo(f, "ClassComboBox").Text = "1"
        f.SaveButton.PerformClick()
        Assert.Equal({"Installment Amount is required", "No of Installments is required", "Class is required", "Section is required"}, w.Messages)

        Combo(f, "SectionComboBox").Text = "A"
        ' The number box takes a lone ".": no amount.
        f.InstAmountTextBox.Text = "."
        ' With a lone "." as the amount, Save is refused again under the same message as an empty
        ' box.
        f.SaveButton.PerformClick()
        Assert.Equal("Installment Amount is required", w.Messages.Last)
        f.InstAmountTextBox.Text = "500"
        ' Show lists class 1 section A in admission order. Column 2 holds the admission number and
        ' column 3 the name.
        f.ShowButton.PerformClick()
        Assert.Equal({"A1:Ravi", "A2:Asha"}, (From r As DataGridViewRow In f.StudentsDataGridView.Rows Select s = r.Cells(2).Value & ":" & r.Cells(3).Value).ToArray)
        ' Only A2 (row 1) is ticked in column 0, so only Asha should receive fees from this Save.
        f.StudentsDataGridView.Rows(1).Cells(0).Value = True
        ' The picker holds a 3 PM time, but the due dates below equal plain dates. The time part
        ' is therefore not kept in dueDate.
        f.FirstInstDatePicker.Value = #7/10/2026 3:00:00 PM#
        f.SaveButton.PerformClick()

        ' A successful Save unbinds the student grid, which is why Show is clicked again before
        ' the next Save.
        Assert.Null(f.StudentsDataGridView.DataSource)
        Dim fees = Extra_FeeClass.GetExtraFeeMonths("A2", Year)
        ' Four instalments over the twelve-month year fall three months apart from the first date:
        ' 10 July, 10 October, 10 January and 10 April.
        Assert.Equal({#7/10/2026#, #10/10/2026#, #1/10/2027#, #4/10/2027#}, (From r As DataRow In fees.Rows Select d = CDate(r("dueDate"))).ToArray)
        Assert.All(fees.Rows.Cast(Of DataRow), Sub(r) Assert.Equal({"Extra Fees", "Running", "500"}, {r("particulars"), r("status"), r("amount").ToString}))
        ' Four rows in all confirms that the unticked A1 received nothing. Scalar's count comes
        ' back as a Long, hence 4L.
        Assert.Equal(4L, Scalar("select count(*) from Extra_Fee"))

        ' Five instalments, which do not divide the year, still spread over it.
        f.ShowButton.PerformClick()
        f.StudentsDataGridView.Rows(0).Cells(0).Value = True
        f.NoofInstTextBox.Text = "5"
        f.SaveButton.PerformClick()
        ' Five instalments from 10 July fall in July, September, November, February and April. The
        ' gaps are 2, 2, 3 and 2 months, and all five stay before the year ends in May 2027.
        Assert.Equal({#7/10/2026#, #9/10/2026#, #11/10/2026#, #2/10/2027#, #4/10/2027#}, (From r As DataRow In Extra_FeeClass.GetExtraFeeMonths("A1", Year).Rows Select d = CDate(r("dueDate"))).ToArray)
    End Sub

    <Fact>
    Public Sub ExtraView_ListsTheClassSectionsStudentsDueInTheMonth()
        ' Only the first and fourth rows are class 1 section A fees due in July. B1 is in class 2,
        ' the 5 August row is in another month, and the January row is used by the second Show.
        AddExtra("A1", #7/1/2026#, "Running")
        AddExtra("A2", #8/5/2026#, "Running")
        AddExtra("B1", #7/20/2026#, "Running")
        AddExtra("A2", #7/31/2026#, "Completed")
        AddExtra("A1", #1/15/2027#, "Stop")
        Dim f = Open(New frmFeeExtraView)
        ' The months follow the academic year from June to May, not the calendar year.
        Assert.Equal({"June", "July", "August", "September", "October", "November", "December", "January", "February", "March", "April", "May"}, Combo(f, "MonthComboBox").Items.Cast(Of String))
        Combo(f, "ClassComboBox").Text = "1"
        Combo(f, "SectionComboBox").Text = "A"
        Combo(f, "MonthComboBox").Text = "July"
        f.ShowButton.PerformClick()
        ' Both a Running and a Completed fee are listed, so status does not filter this view.
        Assert.Equal({"A1:Ravi:Extra Fees:Running", "A2:Asha:Extra Fees:Completed"}, Listed(f))
        ' A month in the year's second calendar year is found too, whatever today's year.
        Combo(f, "MonthComboBox").Text = "January"
        f.ShowButton.PerformClick()
        Assert.Equal({"A1:Ravi:Extra Fees:Stop"}, Listed(f))
    End Sub

    <Fact>
    Public Sub ExtraEdit_ModifiesOneFee_CompletedIsInvalid_DeleteAllOnlyWhenNoneIsPaid()
        AddExtra("A1", #7/1/2026#, "Running")
        AddExtra("A1", #1/1/2027#, "Completed")
        Dim f = Open(New frmFeeExtraEdit)
        ' A1 is chosen through the pick dialog, as the user would do with the button.
        Pick(f.PickButton, "A1")
        f.ShowButton.PerformClick()
        Dim g = f.FeesDataGridView
        ' Both of A1's extra fees are listed, including the Completed one.
        Assert.Equal(2, g.Rows.Count)

        ' This action runs when the modify dialog opens. It first checks that the student's name
        ' came across, then changes the status, particulars and amount and clicks Modify.
        w.Dialogs("frmFeeExtraModify") = Sub(d)
                                             Dim m = CType(d, frmFeeExtraModify)
                                             Assert.Equal("Ravi", m.StudentNameTextBox.Text)
                                             Combo(m, "StatusComboBox").Text = "Stop"
                                             m.ParticularsTextBox.Text = "Trip"
                                             m.AmountTextBox.Text = "650"
                                             m.ModifyButton.PerformClick()
                                         End Sub
        g.CurrentCell = g.Rows(0).Cells(1)
        ' Edit works on the current row, so the cell is set first. Row 0 is the Running July fee.
        f.EditToolStripMenuItem.PerformClick()
        ' The grid reloads after the modify, and columns 2 to 4 show the stored particulars,
        ' status and amount.
        Assert.Equal({"Trip", "Stop", "650"}, {g.Rows(0).Cells(2).Value, g.Rows(0).Cells(3).Value, g.Rows(0).Cells(4).Value.ToString})

        g.CurrentCell = g.Rows(1).Cells(1)
        ' Row 1 is Completed. Edit refuses it with "Invalid", and Delete All is refused while any
        ' fee is Completed, so both rows stay.
        f.EditToolStripMenuItem.PerformClick()
        f.DeleteAllButton.PerformClick()
        Assert.Equal({"Invalid", "Fees Paid data already exists"}, w.Messages)
        Assert.Equal(2L, Scalar("select count(*) from Extra_Fee"))

        Exec("update Extra_Fee set status='Running'")
        ' With every fee Running again, Delete All removes them all and unbinds the grid.
        f.DeleteAllButton.PerformClick()
        Assert.Null(g.DataSource)
        Assert.Equal(0L, Scalar("select count(*) from Extra_Fee"))

        ' A cleared amount is asked for, not stored.
        Dim m2 = Open(New frmFeeExtraModify With {.myAdminNo = "1", .myStatus = "Running", .myDueDate = #7/1/2026#, .myAmount = 650})
        m2.AmountTextBox.Text = ""
        m2.ModifyButton.PerformClick()
        Assert.Equal("Amount is required", w.Messages.Last)
    End Sub

    <Fact>
    Public Sub TransportEntry_TickedStudentsGetTheStopsFeeFromTheMonthToTheYearsEnd()
        Dim f = Open(New frmFeeTransportEntry)
        ' Routes are listed at once, but the point list stays empty until a route is chosen.
        Assert.Equal({"R1", "R2"}, Shown(Combo(f, "RouteComboBox")))
        Assert.Empty(Shown(Combo(f, "PointComboBox")))
        Combo(f, "RouteComboBox").SelectedIndex = 0
        ' Setting SelectedIndex alone does not fill the points. The form reacts to
        ' SelectionChangeCommitted, which Commit raises.
        Commit(Combo(f, "RouteComboBox"))
        Assert.Equal({"P1", "P2"}, Shown(Combo(f, "PointComboBox")))
        ' Index 1 is P2 (400).
        Combo(f, "PointComboBox").SelectedIndex = 1
        Combo(f, "MonthComboBox").Text = "March"
        Combo(f, "ClassComboBox").Text = "1"
        Combo(f, "SectionComboBox").Text = "A"
        f.ShowButton.PerformClick()
        f.StudentsDataGridView.Rows(0).Cells(0).Value = True
        ' One student is ticked: A1 in row 0.
        f.SaveButton.PerformClick()

        Assert.Empty(w.Messages)
        Assert.Null(f.StudentsDataGridView.DataSource)
        Dim months = Transport_FeeClass.GetTransportMonths("A1", Year)
        ' From March to the year's end in May makes three monthly rows. Each row carries R1, P2,
        ' Running and P2's amount of 400.
        Assert.Equal({"March:R1:P2:Running:400", "April:R1:P2:Running:400", "May:R1:P2:Running:400"}, MonthRows(months))
        Assert.Equal(3L, Scalar("select count(*) from Transport_Fee"))
    End Sub

    <Fact>
    Public Sub TransportEdit_ListsMonthsInOrder_ModifiesOneMonth_DeleteAllOnlyWhenNoneIsPaid()
        ' The months are stored out of order, and only July is Completed.
        For Each m In {"January", "June", "July"}
            Exec("insert into Transport_Fee (admin_no, academicYear, route, point, status, tMonth, amount) values (1, ?, 1, 1, ?, ?, 300)", Year, If(m = "July", "Completed", "Running"), m)
        Next
        Dim f = Open(New frmFeeTransportEdit)
        Pick(f.PickButton, "A1")
        f.ShowButton.PerformClick()
        Dim g = f.FeesDataGridView
        ' The edit grid orders the months by the academic year (June, July, then January), not by
        ' insertion or by name.
        Assert.Equal({"June", "July", "January"}, (From r As DataGridViewRow In g.Rows Select s = r.Cells(1).Value.ToString).ToArray)
        Assert.Equal({"R1", "P1"}, {g.Rows(0).Cells(2).Value, g.Rows(0).Cells(3).Value})

        w.Dialogs("frmFeeTransportModify") = Sub(d)
                                                 Dim m = CType(d, frmFeeTransportModify)
                                                 ' The modify dialog opens filled from the June row,
                                                 ' with the student's name looked up from admission
                                                 ' number 1.
                                                 Assert.Equal({"1", "Ravi", "June", "R1", "P1", "300", "Running"}, {m.AdminNoTextBox.Text, m.StudentNameTextBox.Text, m.MonthTextBox.Text, m.RouteComboBox.Text, m.PointComboBox.Text, m.AmountTextBox.Text, m.StatusComboBox.Text})
                                                 ' Changing the route to R2 and committing it refills
                                                 ' the points, so P3 and its amount of 500 are what
                                                 ' Modify stores.
                                                 m.RouteComboBox.SelectedIndex = 1
                                                 Commit(m.RouteComboBox)
                                                 m.StatusComboBox.Text = "Stop"
                                                 m.ModifyButton.PerformClick()
                                             End Sub
        g.CurrentCell = g.Rows(0).Cells(1)
        f.EditToolStripMenuItem.PerformClick()
        Assert.Equal("June:R2:P3:Stop:500", MonthRows(CType(g.DataSource, DataTable))(0))

        g.CurrentCell = g.Rows(1).Cells(1)
        ' Row 1 is the Completed July fee. Edit answers "Invalid", and Delete All is refused while
        ' it exists, so all three rows remain.
        f.EditToolStripMenuItem.PerformClick()
        f.DeleteAllButton.PerformClick()
        Assert.Equal({"Invalid", "Fees Paid data already exists"}, w.Messages)
        Assert.Equal(3L, Scalar("select count(*) from Transport_Fee"))

        Exec("update Transport_Fee set status='Running'")
        f.DeleteAllButton.PerformClick()
        Assert.Null(g.DataSource)
        Assert.Equal(0L, Scalar("select count(*) from Transport_Fee"))
    End Sub

    ' ---- helpers ----

    Private Shared Function Open(Of T As Form)(ByVal f As T) As T
        ' DoEvents lets the form's Load and first layout run before the test touches its controls.
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Sub AddExtra(ByVal admNo As String, ByVal due As Date, ByVal status As String)
        ' The visible admission number (such as "A1") is turned into the stored admin_no before
        ' the insert.
        Exec("insert into Extra_Fee (admin_no, academicYear, particulars, status, dueDate, amount) values (?, ?, 'Extra Fees', ?, ?, 500)", StudentAdminClass.GetAdminNoByAdmNo(admNo), Year, status, due)
    End Sub

    ' Picks a student in the pick list, as the user does with "...".
    Private Sub Pick(ByVal button As Button, ByVal admNo As String)
        ' The action is registered before the click so that the watcher finds it when the pick
        ' dialog appears. First throws if no item shows that admission number.
        w.Dialogs("PickStudentsForm") = Sub(d)
                                            Dim p = CType(d, PickStudentsForm)
                                            p.StudentsListView.Items.Cast(Of ListViewItem).First(Function(i) i.Text = admNo).Selected = True
                                            p.OKButton.PerformClick()
                                        End Sub
        button.PerformClick()
    End Sub

    ' A user's choice in a list raises SelectionChangeCommitted.
    Private Shared Sub Commit(ByVal c As ComboBox)
        ' The protected method is invoked through reflection because the event is raised only by a
        ' user's choice, not by setting SelectedIndex.
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Shared Function Combo(ByVal f As Form, ByVal name As String) As ComboBox
        ' The search includes nested containers. Taking element 0 throws if no control has that
        ' name.
        Return CType(f.Controls.Find(name, True)(0), ComboBox)
    End Function

    Private Shared Function Shown(ByVal c As ComboBox) As String()
        ' GetItemText applies the combo's DisplayMember, so data-bound items read as their names
        ' rather than as row objects.
        Return (From v In c.Items Select s = c.GetItemText(v)).ToArray
    End Function

    Private Shared Function Listed(ByVal f As frmFeeExtraView) As String()
        ' Columns 1 to 4 of each row are joined as admission number:name:particulars:status.
        Return (From r As DataGridViewRow In f.StudentsDataGridView.Rows Select s = String.Join(":", r.Cells(1).Value, r.Cells(2).Value, r.Cells(3).Value, r.Cells(4).Value)).ToArray
    End Function

    Private Shared Function MonthRows(ByVal dt As DataTable) As String()
        ' Each row is read as month:route:point:status:amount, using the joined route and point
        ' names.
        Return (From r As DataRow In dt.Rows Select s = String.Join(":", r("tMonth"), r("routeName"), r("pointName"), r("status"), r("amount"))).ToArray
    End Function
End Class
