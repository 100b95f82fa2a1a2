Imports DocumentFormat.OpenXml.Packaging

''' <summary>
''' Fees: the class fee master and the school fee structure, the receipt number setting, a
''' student's paid receipts (details, print, cancel, cancelled receipts), concessions, the
''' between-dates collection and the fee intimation letters. Receipts are put in through SQL, as the
''' receipt screen (missing) would store them.
''' </summary>
Public Class FeesTests
    Implements IDisposable

    ''' <summary>
    ''' The Answerer's timer starts when the test object is built, so message boxes and dialogs
    ''' raised by any step are answered without blocking the test.
    ''' </summary>
    Private ReadOnly w As New Answerer
    ''' <summary>
    ''' The PrinterPort setting is pointed at this file in the constructor, so text printing lands
    ''' here and the tests read the printed lines back from it.
    ''' </summary>
    Private ReadOnly Port As String = Path.Combine(Path.GetTempPath, "smgs-fees-printer.txt")

    Public Sub New()
        TestDb.Fresh()
        Exec("insert into schoolname (schname, cityortown) values ('Green School', 'Hilltown')")
        ' The school row has to exist before GetSchool reads it, so that "Green School" can appear
        ' on receipts, slips and PDFs.
        SchoolInfoClass.GetSchool()
        ' This year ends on 30 April 2027. Instalment dates and the letters' month range are
        ' judged against these bounds.
        Exec("insert into ACADEMIC values (?,?,?)", Year, #6/1/2026#, #4/30/2027#)
        Exec("insert into cls values ('1'), ('2')")
        Exec("insert into MEDIUM values ('English')")
        Exec("insert into sec values ('A')")
        ' The account list in the class fee master shows only the two heads whose last value is
        ' 37, sorted by name. Bus A/c, with 40, is not offered.
        Exec("insert into SubHeads values (101, 'Tuition A/c', 37), (102, 'Lab A/c', 37), (103, 'Bus A/c', 40)")
        ' Fee heads 1 and 2 point to accounts 101 and 102. This is why choosing Tuition Fee fills
        ' the account grid with 101.
        Exec("insert into FeeMaster values (1, 'Tuition Fee', 101, 'Tuition'), (2, 'Lab Fee', 102, 'Lab')")
        ' Asha has an empty last name and e-mail. Ravi's e-mail and Asha's mobile are later
        ' checked to be absent from the Word slips.
        Exec("insert into admission (admin_no, admin_no1, academicyear, first_name, last_name, yea, sec, medium, Email, Mobile) values " &
             "(1, 'A1', ?, 'Ravi', 'Kumar', '1', 'A', 'English', 'ravi@example.org', '9000000001'), (2, 'A2', ?, 'Asha', '', '1', 'A', 'English', '', '9000000002')", Year, Year)
        My.MySettings.Default("PrinterPort") = Port
        ' The old output is removed so that the file holds only what this test prints.
        File.Delete(Port)
        ' Leftover PDF and Word files are deleted so that each Single() lookup finds only the file
        ' this test made.
        For Each f In Directory.GetFiles(Application.StartupPath, "*.pdf").Concat(Directory.GetFiles(Application.StartupPath, "*.docx"))
            File.Delete(f)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        w.Dispose()
        ' Reload drops the PrinterPort change. The column totals and LaserPrint are shared state,
        ' so they are reset to keep one test's printing from leaking into the next.
        My.MySettings.Default.Reload()
        DataTablePrint.m_Col_Totals.Clear()
        LaserPrint = False
    End Sub

    <Fact>
    Public Sub ClassFeeMaster_SavesReopensModifiesAndDeletes_PaidStructureIsLocked()
        Dim f = Open(New frmClassFeeMaster)
        ' The account combo is bound to a list of SubHeads_Properties, so the names are read from
        ' SHName.
        Assert.Equal({"Lab A/c", "Tuition A/c"}, CType(f.AccountNameComboBox.DataSource, List(Of SubHeads_Properties)).Select(Function(a) a.SHName))
        f.ClassComboBox.Text = "1"
        f.FeeNameComboBox.SelectedValue = 1
        ' Committing the medium fills the account grid. Row 0 receives the fee head's account 101.
        Commit(f.MediumComboBox, "English")
        Assert.Equal(101, f.AccountsDataGridView.Rows(0).Cells("AccountNameComboBox").Value)
        f.AccountsDataGridView.Rows(0).Cells("fee").Value = 1000.0
        f.InstAmountTextBox.Text = "1000"
        f.NoofInstTextBox.Text = "2"
        f.FirstInstDatePicker.Value = #6/10/2026#
        ' The total is the instalment amount times the count: 1000 × 2 = 2000.
        Assert.Equal("2000", f.TotalFeesTextBox.Text)
        ' Ticking class 2 makes Save store the same structure for class 2 as well.
        f.ClassesCheckedListBox.SetItemChecked(f.ClassesCheckedListBox.Items.IndexOf("2"), True)
        ' The account's fee left empty is asked for.
        f.AccountsDataGridView.Rows(0).Cells("fee").Value = DBNull.Value
        f.SaveButton.PerformClick()
        Assert.Equal("Fee is required.", f.MessageLabel.Text)
        f.AccountsDataGridView.Rows(0).Cells("fee").Value = 1000.0
        f.SaveButton.PerformClick()
        Assert.Equal("Fee Details Saved", f.MessageLabel.Text)
        ' Two instalments in the year fall six months apart, on 10 June and 10 December, and each
        ' ticked class gets both.
        Assert.Equal({"1:1:2026-06-10:1000", "1:2:2026-12-10:1000", "2:1:2026-06-10:1000", "2:2:2026-12-10:1000"}, Instalments(1))
        ' One account row is stored per class: one for class 1 and one for class 2.
        Assert.Equal(2L, Scalar("select count(*) from Adm_classfeeaccounts where accountId=101 and fee=1000"))

        ' Reopened as the school fee structure opens it: the stored instalments show.
        Dim g = Open(New frmClassFeeMaster With {.myClassName = "1", .myFeeId = 1})
        Commit(g.MediumComboBox, "English")
        Assert.Equal(2, g.InstsDataGridView.Rows.Count)
        ' With rows stored, the total is read back and Save turns into Modify.
        Assert.Equal({"2000", "Modify"}, {g.TotalFeesTextBox.Text, g.SaveButton.Text})
        Assert.Equal(1000.0, g.AccountsDataGridView.Rows(0).Cells("fee").Value)

        ' Modify one instalment, then delete it.
        g.InstsDataGridView.CurrentCell = g.InstsDataGridView.Rows(1).Cells(0)
        w.Dialogs("ClassFeeInstModifyForm") = Sub(d)
                                                   Dim m = CType(d, ClassFeeInstModifyForm)
                                                   Assert.Equal("1000", m.AmountTextBox.Text)
                                                   ' The second instalment becomes 1200, due on 15
                                                   ' November.
                                                   m.AmountTextBox.Text = "1200"
                                                   m.DueDatePicker.Value = #11/15/2026#
                                                   m.OKButton.PerformClick()
                                               End Sub
        g.ModifyToolStripMenuItem.PerformClick()
        Assert.Equal({"1:1:2026-06-10:1000", "1:2:2026-11-15:1200"}, Instalments(1, "1"))
        ' The total is recomputed from the stored instalments: 1000 + 1200 = 2200.
        Assert.Equal("2200", g.TotalFeesTextBox.Text)
        g.InstsDataGridView.CurrentCell = g.InstsDataGridView.Rows(1).Cells(0)
        g.DeleteToolStripMenuItem.PerformClick()
        Assert.Equal({"1:1:2026-06-10:1000"}, Instalments(1, "1"))

        ' Class 2 has a paid instalment: its structure cannot change.
        Pay(1, 2, "R1", #6/12/2026 10:00:00 AM#, 1000, 0, Inst("2", 1, 1))
        Dim h = Open(New frmClassFeeMaster With {.myClassName = "2", .myFeeId = 1})
        Commit(h.MediumComboBox, "English")
        ' Once a class's structure has a paid instalment, both Save and Delete are disabled.
        Assert.False(h.SaveButton.Enabled)
        Assert.False(h.DeleteButton.Enabled)
        h.InstsDataGridView.CurrentCell = h.InstsDataGridView.Rows(0).Cells(0)
        ' Deleting a single instalment through the menu is refused with a message, and both class
        ' 2 rows stay.
        h.DeleteToolStripMenuItem.PerformClick()
        Assert.Equal("Transaction data exists", w.Messages.Last)
        Assert.Equal(2, Instalments(1, "2").Length)

        ' Delete of the whole (unpaid) structure.
        g.DeleteButton.PerformClick()
        Assert.Equal("data deleted", g.MessageLabel.Text)
        Assert.Empty(Instalments(1, "1"))
        ' With nothing stored, the grid previews what the inputs (1 of 1000) would store.
        Assert.Equal({1, 1000}, {g.InstsDataGridView.Rows.Count, CInt(g.TotalFeesTextBox.Text)})
    End Sub

    <Fact>
    Public Sub SchoolFeeStructure_ShowsStoredTotals_DotsOpenTheClassFeeMaster()
        StoreStructure("1")
        Dim f = Open(New SchoolFeeStructureForm)
        Dim grid = f.ParticularsDataGridView
        ' Each fee head gives a column of its own followed by an unnamed column, and Total comes
        ' last.
        Assert.Equal({"Class Name", "Tuition Fee", "", "Lab Fee", "", "Total"}, (From c As DataGridViewColumn In grid.Columns Select c.HeaderText).ToArray)
        ' Tuition is 2 × 1000 = 2000 and Lab is 500, so the total is 2500. The unnamed columns
        ' show "...".
        Assert.Equal({"1", "2000", "...", "500", "...", "2500"}, (From c As DataGridViewCell In grid.Rows(0).Cells Select v = c.FormattedValue.ToString).ToArray)
        Dim opened As String = ""
        w.Dialogs("frmClassFeeMaster") = Sub(d)
                                             Dim m = CType(d, frmClassFeeMaster)
                                             opened = m.ClassComboBox.Text & ":" & m.FeeNameComboBox.Text
                                             m.Close()
                                         End Sub
        ' Column 4 is the "..." beside Lab Fee. Clicking it opens the class fee master for class 1
        ' and Lab Fee.
        CellClick(grid, 4, 0)
        Assert.Equal("1:Lab Fee", opened)
        ' With no fee head yet, the classes show with their totals only.
        Exec("delete from FeeMaster")
        f.RefreshButton.PerformClick()
        Assert.Equal({"Class Name", "Total"}, (From c As DataGridViewColumn In grid.Columns Select c.HeaderText).ToArray)
    End Sub

    <Fact>
    Public Sub ReceiptNoSetting_ShowsAndSavesStartAndFormat()
        Dim f = Open(New FeeSettingsForm)
        ' Before any setting is saved, numbering starts at 1 with the plain ReceiptNo format.
        Assert.Equal("1", f.ReceiptNoTextBox.Text)
        Assert.Equal("ReceiptNo", f.ReceiptFormatListView.SelectedItems(0).Text)
        f.ReceiptNoTextBox.Text = "501"
        ' Item 8 is chosen and item 0 cleared, so the saved format reads back as "Day-ReceiptNo".
        f.ReceiptFormatListView.Items(8).Selected = True
        f.ReceiptFormatListView.Items(0).Selected = False
        ' Button3 saves the settings and hides the form.
        f.Button3.PerformClick()
        Assert.False(f.Visible)
        Dim g = Open(New FeeSettingsForm)
        Assert.Equal("501", g.ReceiptNoTextBox.Text)
        Assert.Equal("Day-ReceiptNo", g.ReceiptFormatListView.SelectedItems(0).Text)
    End Sub

    <Fact>
    Public Sub PaidFees_ListDetailsPrintAndCancel_CancelledReceiptsByDates()
        Receipts()
        Dim f = Open(New FeeTransViewForm)
        f.AdminNoTextBox.Text = "A1"
        ' The admission number is looked up when the box is left, so OnLeave is raised before
        ' Show.
        Raise(f.AdminNoTextBox, "OnLeave")
        f.ShowButton.PerformClick()
        Dim grid = f.FeeDataGridView
        ' A Totals row follows the receipts: 1500 + 950 = 2450.
        Assert.Equal({"R1:1500", "R2:950", "Totals::2450"}, (From r As DataGridViewRow In grid.Rows Select s = String.Format("{0}:{1}", r.Cells("ReceiptNo").Value, r.Cells("Amount").Value)).ToArray)

        Dim details As String() = Nothing
        w.Dialogs("FeeTransViewDetailsForm") = Sub(d)
                                                    details = (From r As DataRow In CType(d, FeeTransViewDetailsForm).myFeesData.Rows Select s = String.Format("{0}={1}", r("Particulars"), r("Fee"))).ToArray
                                                    d.Close()
                                                End Sub
        ' Column 4 of row 1 opens R2's details. They are tuition 1000 plus a fine of 50 less a
        ' concession of 100, which makes 950.
        CellClick(grid, 4, 1)
        Assert.Equal({"Tuition Fee=1000", "Fine=50", "Concession=100", "Total:=950"}, details)

        ' Column 6 prints the receipt. With LaserPrint off it goes as text to the printer file,
        ' and with LaserPrint on it becomes a PDF.
        CellClick(grid, 6, 0)
        Dim receipt = File.ReadAllText(Port)
        Assert.Contains("Fee Receipt", receipt)
        Assert.Contains("Student: Ravi - A1", receipt)
        Assert.Contains("Lab Fee", receipt)
        LaserPrint = True
        CellClick(grid, 6, 0)
        Assert.Single(Directory.GetFiles(Application.StartupPath, "Fee Receipt *.pdf"))

        ' Cancel: the receipt goes, the concession it used is free again, and it is listed as cancelled.
        CellClick(grid, 7, 1)
        Assert.Equal("Are you sure you want to delete", w.Messages.Last)
        Assert.Equal({"R1", "Totals:"}, (From r As DataGridViewRow In grid.Rows Select s = r.Cells("ReceiptNo").Value.ToString).ToArray)
        Assert.Equal(0L, Scalar("select count(*) from Fee_TransactionDetails where transId=2"))
        ' The concession's receiptNo is set back to null, so the concession can be used by a later
        ' receipt.
        Assert.Equal(DBNull.Value, Scalar("select receiptNo from Concessions"))
        Dim c = Open(New CancelledReceiptsForm)
        ' A range that ends yesterday finds nothing, because the cancellation is dated now.
        c.FromDateTimePicker.Value = Now.AddDays(-3)
        c.ToDateTimePicker.Value = Now.AddDays(-1)
        c.ShowButton.PerformClick()
        Assert.Empty(c.DailyFeesDataGridView.Rows.Cast(Of DataGridViewRow))
        c.FromDateTimePicker.Value = Now
        c.ToDateTimePicker.Value = Now
        c.ShowButton.PerformClick()
        Dim row = c.DailyFeesDataGridView.Rows(0)
        ' The cancelled row keeps the student, receipt number, amount and the name shown as
        ' CancelledBy.
        Assert.Equal({"A1", "Ravi Kumar", "R2", "950", "Admin"}, {"AdminNo", "StudentName", "ReceiptNo", "ReceiptAmount", "CancelledBy"}.Select(Function(n) row.Cells(n).Value.ToString))

        ' The context menu's Delete asks too, and the receipt is listed as cancelled.
        Dim said = w.Messages.Count
        grid.CurrentCell = grid.Rows(0).Cells(1)
        f.DELETEToolStripMenuItem.PerformClick()
        ' One more question was asked, and a second receipt is now in CancelledReceipts.
        Assert.Equal({said + 1, 2}, {w.Messages.Count, CInt(Scalar("select count(*) from CancelledReceipts"))})
        ' An unknown admission number shows no one's receipts.
        Exec("insert into Fee_Transaction (admin_no, ReceiptNo, tDate, Amount, fine, academicyear) values (1, 'R3', ?, 100, 0, ?)", #11/12/2026#, Year)
        f.AdminNoTextBox.Text = "ZZ"
        Raise(f.AdminNoTextBox, "OnLeave")
        f.ShowButton.PerformClick()
        Assert.Equal({"Totals:"}, (From r As DataGridViewRow In grid.Rows Select s = r.Cells("ReceiptNo").Value.ToString).ToArray)
    End Sub

    <Fact>
    Public Sub Concessions_SummaryAddViewModifyDelete()
        StoreStructure("1")
        Pay(1, 1, "R1", #6/12/2026 10:00:00 AM#, 1500, 0, Inst("1", 1, 1), Inst("1", 2, 1))
        Dim f = Open(New FeeConcessionEntryForm)
        f.AdminNoTextBox.Text = "A1"
        Raise(f.AdminNoTextBox, "OnLeave")
        ' Due is Total less Paid less Concession: 2500 - 1500 - 0 = 1000.
        Assert.Equal({"Total Fees=2500", "Paid Fees=1500", "Concession=0", "Due Fees=1000"}, Summary(f))

        w.Dialogs("ConcessionAddForm") = Sub(d) SaveConcession(CType(d, ConcessionAddForm), "200")
        f.AddConcessionButton.PerformClick()
        Assert.Equal("Data Saved", w.Messages.Last)
        w.Dialogs("ConcessionAddForm") = Sub(d) SaveConcession(CType(d, ConcessionAddForm), "300")
        f.AddConcessionButton.PerformClick()
        ' While an unused concession exists, a second one is refused.
        Assert.Equal("Concession already exists", w.Messages.Last)
        f.ShowButton.PerformClick()
        ' With the 200 concession, Due becomes 2500 - 1500 - 200 = 800.
        Assert.Equal({"Total Fees=2500", "Paid Fees=1500", "Concession=200", "Due Fees=800"}, Summary(f))

        ' View picks the concession; the add form then modifies it.
        w.Dialogs("ConcessionViewForm") = Sub(d)
                                              Dim v = CType(d, ConcessionViewForm)
                                              Assert.Equal("Sibling", v.DataGridView1.Rows(0).Cells("remarks").Value)
                                              v.DataGridView1.CurrentCell = v.DataGridView1.Rows(0).Cells("tDate")
                                              v.ModifyToolStripMenuItem.PerformClick()
                                          End Sub
        w.Dialogs("ConcessionAddForm") = Sub(d)
                                             Dim a = CType(d, ConcessionAddForm)
                                             a.ViewButton.PerformClick()
                                             Assert.Equal({"200", "Modify"}, {a.ConcessionTextBox.Text, a.ShowButton.Text})
                                             a.ConcessionTextBox.Text = "250"
                                             a.ShowButton.PerformClick()
                                         End Sub
        f.AddConcessionButton.PerformClick()
        Assert.Equal("Data Modified", w.Messages.Last)
        Assert.Equal(250.0, Scalar("select concessionAmount from Concessions"))

        ' The action is removed so that the view opened next is driven directly by the test rather
        ' than by the Answerer.
        w.Dialogs.Remove("ConcessionViewForm")
        ' AdminNo takes the stored admission number (1), not "A1".
        Dim del = Open(New ConcessionViewForm With {.AdminNo = 1})
        del.DataGridView1.CurrentCell = del.DataGridView1.Rows(0).Cells("tDate")
        del.DeleteToolStripMenuItem.PerformClick()
        Assert.Equal("Data Deleted", w.Messages.Last)
        Assert.Equal(0L, Scalar("select count(*) from Concessions"))
    End Sub

    <Fact>
    Public Sub DailyCollection_HeadColumnsAndTotals_ChosenColumnsRemembered_Printed()
        Receipts()
        Dim f = Open(New FeeDailyTransBetweenForm)
        f.FromDateTimePicker.Value = #6/1/2026#
        f.ToDateTimePicker.Value = #12/31/2026#
        ' Print before any Show prints every column.
        f.PrintButton.PerformClick()
        Assert.Contains(File.ReadAllLines(Port), Function(l) l.Contains("Lab Fee"))
        f.ShowButton.PerformClick()
        Dim g = f.DailyFeesDataGridView
        ' A column is added per fee head, between StudentName and Transport.
        Assert.Equal("ReceiptDate,ReceiptNo,StudentName,Tuition Fee,Lab Fee,Transport,ExtraFee,Fine,Concession,Due,Amount", String.Join(",", From c As DataGridViewColumn In g.Columns Select c.HeaderText))
        ' R1 is 1000 tuition + 500 lab = 1500. R2 is 1000 tuition with a 100 concession = 950. The
        ' Totals row adds these to 2000, 500, 100 and 2450. The student's name is removed so that
        ' only the values are compared.
        Assert.Equal({"R1::1000:500::1500", "R2::1000::100:950", ":Totals::2000:500:100:2450"}, (From r As DataGridViewRow In g.Rows Select s = String.Join(":", {"ReceiptNo", "StudentName", "Tuition Fee", "Lab Fee", "Concession", "Amount"}.Select(Function(n) r.Cells(n).Value.ToString)).Replace("Ravi Kumar", "")).ToArray)

        w.Dialogs("FeeDailyTransReqColumnsForm") = Sub(d)
                                                       Dim cl = CType(d, FeeDailyTransReqColumnsForm).ColumnsCheckedListBox
                                                       ' All 11 columns start ticked. Unticking three
                                                       ' leaves the eight columns saved below.
                                                       Assert.Equal(11, cl.CheckedItems.Count)
                                                       For Each n In {"Lab Fee", "Transport", "Due"}
                                                           cl.SetItemChecked(cl.Items.IndexOf(n), False)
                                                       Next
                                                       CType(d, FeeDailyTransReqColumnsForm).OKButton.PerformClick()
                                                   End Sub
        ' Ticking the box opens the column dialog. The saved list ends with a comma.
        f.ReqColumnsCheckBox.Checked = True
        Assert.Equal("ReceiptDate,ReceiptNo,StudentName,Tuition Fee,ExtraFee,Fine,Concession,Amount,", ColumnsClass.GetColumns("Between Dates Fee Collection"))
        Dim again = Open(New FeeDailyTransBetweenForm)
        again.FromDateTimePicker.Value = #6/1/2026#
        again.ShowButton.PerformClick()
        ' A new form applies the saved choice on Show, hiding Lab Fee and keeping Tuition Fee.
        Assert.False(again.DailyFeesDataGridView.Columns("Lab Fee").Visible)
        Assert.True(again.DailyFeesDataGridView.Columns("Tuition Fee").Visible)

        again.PrintButton.PerformClick()
        Dim lines = File.ReadAllLines(Port)
        Assert.Contains(lines, Function(l) l.Contains("Daily Fee Collection"))
        Assert.DoesNotContain(lines, Function(l) l.Contains("Lab Fee"))
        ' The saved "ExtraFee" is printed under its heading "Extra Fee" (cut to its width).
        Assert.Contains(lines, Function(l) l.Contains("Extra Fe"))
        ' The last line starting with "Total" is the totals line. Its first word is Total and it
        ' ends with 2450.
        Assert.Equal("Total", lines.Last(Function(l) l.Trim.StartsWith("Total")).Trim.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).First)
        Assert.EndsWith("2450", lines.Last(Function(l) l.Trim.StartsWith("Total")))
        LaserPrint = True
        again.PrintButton.PerformClick()
        Assert.Single(Directory.GetFiles(Application.StartupPath, "Daily Fee Collection *.pdf"))
    End Sub

    <Fact>
    Public Sub IntimationLetters_StudentsWithDues_PdfAndWordSlips()
        StoreStructure("1")
        Pay(1, 1, "R1", #6/12/2026 10:00:00 AM#, 1500, 0, Inst("1", 1, 1), Inst("1", 2, 1))
        Exec("insert into sec values ('B')")
        Dim f = Open(New FeeIntimationLettersForm)
        ' Each class is listed once, whatever its sections.
        Assert.Equal({"1", "2"}, From i As ListViewItem In f.ClassListView.Items Select s = i.Text)
        ' Dues are counted up to December 2026.
        f.ToMonthPicker.Value = #12/1/2026#
        f.ClassListView.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "1").Checked = True
        f.SectionCheckBox.Checked = True
        f.Footer1TextBox.Text = "1. Pay by the 20th."
        f.ShowButton.PerformClick()
        ' One PDF of slips is made per Show.
        Dim pdf = Directory.GetFiles(Application.StartupPath, "IntimationSlips*.pdf").Single
        Dim text = PdfText(pdf)
        ' pdftotext separates pages with a form feed (character 12). Two non-blank pages means one
        ' slip for each of the two students in class 1.
        Assert.Equal(2, text.Split(ChrW(12)).Count(Function(p) p.Trim <> ""))
        For Each s In {"Green School", "Non-Payment of Fees", "Ravi Kumar", "Asha", "Admission No: A2", "Class & Section 1-A", "Tuition Fee", "2000", "1. Pay by the 20th.", "2. Fee once deposited"}
            Assert.Contains(s, text)
        Next
        ' Ravi paid the lab fee and the first tuition instalment: only the second is due.
        Dim ravi = text.Split(ChrW(12)).First(Function(p) p.Contains("Ravi"))
        Assert.DoesNotContain("Lab Fee", ravi)

        f.PrintButton.PerformClick()
        ' Print writes the same letters as a Word document, which is read here without changes.
        Dim docx = Directory.GetFiles(Application.StartupPath, "IntimationSlips*.docx").Single
        Using d = WordprocessingDocument.Open(docx, False)
            Dim body = d.MainDocumentPart.Document.Body.InnerText
            For Each s In {"Green School", "Non-Payment of Fees", "Ravi Kumar,", "Asha,", "Lab Fee", "500", "1. Pay by the 20th."}
                Assert.Contains(s, body)
            Next
            ' The contact fields (Ravi's e-mail and Asha's mobile) do not appear in the letters.
            Assert.DoesNotContain("ravi@example.org", body)
            Assert.DoesNotContain("9000000002", body)
        End Using
    End Sub

    <Fact>
    Public Sub Rules_PaidStructureAndUsedConcessionsStay_TotalsRowIsNoReceipt()
        StoreStructure("1")
        ' Only tuition instalment 1 is paid. Instalment 2 and the lab fee are not.
        Pay(1, 1, "R1", #6/12/2026 10:00:00 AM#, 1000, 0, Inst("1", 1, 1))
        ' This concession is already tied to receipt R1, which makes it a used concession.
        Exec("insert into Concessions (admin_No, academicyear, concessionAmount, remarks, tDate, receiptNo, recDate) values (1, ?, 100, 'x', ?, 'R1', ?)", Year, #6/1/2026#, #6/12/2026 10:00:00 AM#)
        Dim key As New FeeParticularsClass_Properties With {.classfor = "1", .medium = "English", .feeId = 1, .grp = "No", .academicyear = Year}
        ' An empty account table with the columns the call reads is enough to fetch the
        ' instalments.
        Dim acc As New DataTable
        acc.Columns.Add("accountId", GetType(Integer)) : acc.Columns.Add("fee", GetType(Double)) : acc.Columns.Add("ID", GetType(Integer))
        Dim insts = FeeParticularsClass.GetInstallmentsByFeeType(key, acc)
        ' Insert, DeleteByFeeType, DeleteByInstallment and ModifyInstallment each return 0 when
        ' they touch the paid instalment.
        Assert.Equal(0, FeeParticularsClass.Insert(insts, New List(Of FeeParticularsAccountsClass_Properties)))
        Assert.Equal(0, FeeParticularsClass.DeleteByFeeType(key))
        Assert.Equal(0, FeeParticularsClass.DeleteByInstallment(New FeeParticularsClass_Properties With {.Id = insts(0).Id}))
        Assert.Equal(0, FeeParticularsClass.ModifyInstallment(insts(0)))
        ' The unpaid second instalment can still be deleted, and 1 is returned.
        Assert.Equal(1, FeeParticularsClass.DeleteByInstallment(New FeeParticularsClass_Properties With {.Id = insts(1).Id}))
        ' The IDs are passed as one comma-separated list. The result is True because at least one
        ' of them is paid.
        Assert.True(FeeParticularsClass.CheckIdExistsInFeeTrans(insts(0).Id & ", " & insts(1).Id))

        Dim id As Integer = CInt(Scalar("select id from Concessions"))
        ' A concession with a receiptNo cannot be modified or deleted.
        Assert.Equal(0, ConcessionsClass.Modify(New Concessions_Properties With {.id = id, .concessionAmount = 5}))
        Assert.Equal(0, ConcessionsClass.Delete(id))
        ' A used concession does not block a new one.
        Assert.Equal(1, ConcessionsClass.Insert(New Concessions_Properties With {.admin_No = 1, .academicyear = Year, .concessionAmount = 50, .remarks = "", .tDate = Today}))
        ' Deleting with a null ID removes nothing, so R1 stays.
        Assert.Equal(0, Fee_TransactionClass.Delete(DBNull.Value))
        Assert.Equal(1L, Scalar("select count(*) from Fee_Transaction"))
    End Sub

    ' ---- data ----

    ' Class 1 (or another), English: Tuition Fee in two instalments of 1000, Lab Fee one of 500.
    Private Shared Sub StoreStructure(ByVal cls As String)
        ' Each entry is fee head, instalment number, due date and amount. Tuition is 1000 + 1000
        ' and Lab is 500, so the structure totals 2500.
        For Each v In {"1,1,2026-06-10,1000", "1,2,2026-10-10,1000", "2,1,2026-07-01,500"}
            Dim p = v.Split(","c)
            Exec("insert into Adm_classfeemaster (classfor, medium, feeId, instno, duedt, amt, grp, academicyear) values (?, 'English', ?, ?, ?, ?, 'No', ?)", cls, CInt(p(0)), CInt(p(1)), Date.Parse(p(2)), CDbl(p(3)), Year)
        Next
    End Sub

    ' Two receipts of student A1: R1 the first tuition instalment and the lab fee; R2 the second
    ' tuition instalment with a fine of 50 and a concession of 100.
    Private Shared Sub Receipts()
        ' R1 pays tuition instalment 1 and the lab fee (1500). R2 pays tuition instalment 2 with a
        ' fine and a concession (950).
        StoreStructure("1")
        Pay(1, 1, "R1", #6/12/2026 10:00:00 AM#, 1500, 0, Inst("1", 1, 1), Inst("1", 2, 1))
        Pay(2, 1, "R2", #10/12/2026 9:30:00 AM#, 950, 50, Inst("1", 1, 2))
        Exec("insert into Concessions (admin_No, academicyear, concessionAmount, remarks, tDate, receiptNo, recDate) values (1, ?, 100, 'Sibling', ?, 'R2', ?)", Year, #10/1/2026#, #10/12/2026 9:30:00 AM#)
    End Sub

    ' The instalment (ID, fee head, fee name, amount) of a class, fee head and instalment number.
    Private Shared Function Inst(ByVal cls As String, ByVal feeId As Integer, ByVal instNo As Integer) As Object()
        ' The fee name is joined in from FeeMaster. Rows(0) throws if the class has no such
        ' instalment.
        Dim t = Table("select c.ID, c.feeId, f.feename, c.amt from Adm_classfeemaster c, FeeMaster f where c.feeId=f.Id and c.classfor=? and c.feeId=? and c.instno=?", cls, feeId, instNo)
        Return t.Rows(0).ItemArray
    End Function

    ' A receipt as the receipt screen stores it, with one line per paid instalment.
    Private Shared Sub Pay(ByVal id As Integer, ByVal adminNo As Integer, ByVal receiptNo As String, ByVal tDate As Date, ByVal amount As Double, ByVal fine As Double, ByVal ParamArray lines()() As Object)
        ' The insert fills the columns by position: ID, admission number, receipt number, date,
        ' amount, fine and year.
        Exec("insert into Fee_Transaction values (?,?,?,?,?,?,?)", id, adminNo, receiptNo, tDate, amount, fine, Year)
        For Each l In lines
            ' refId is the instalment's ID, and MonthName is the receipt month (such as "June").
            ' The paid instalments are found through these detail rows.
            Exec("insert into Fee_TransactionDetails (transId, feeType, refId, feeId, MonthName, Particulars, Fee) values (?, 'Fee', ?, ?, ?, ?, ?)", id, l(0), l(1), tDate.ToString("MMMM"), l(2), l(3))
        Next
    End Sub

    Private Shared Function Instalments(ByVal feeId As Integer, Optional ByVal cls As String = Nothing) As String()
        ' Each row reads as class:instalment:date:amount. A class of Nothing keeps every class.
        Return (From r In Table("select classfor, instno, duedt, amt from Adm_classfeemaster where feeId=? and medium='English' and academicyear=? order by classfor, instno", feeId, Year).Rows.Cast(Of DataRow)
                Where cls Is Nothing OrElse r("classfor").ToString = cls
                Select s = String.Format("{0}:{1}:{2:yyyy-MM-dd}:{3}", r("classfor"), r("instno"), r("duedt"), r("amt"))).ToArray
    End Function

    ' ---- the user's hand ----

    Private Shared Function Open(Of T As Form)(ByVal f As T) As T
        ' DoEvents lets Load run before the test reads the form.
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' Raises a protected On... event method of a control, as the user's action would.
    Private Shared Sub Raise(ByVal c As Control, ByVal method As String, Optional ByVal e As EventArgs = Nothing)
        ' Only one-parameter overloads are taken, so First does not pick an On... method that
        ' takes other arguments.
        Dim m = c.GetType.GetMethods(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).First(Function(x) x.Name = method AndAlso x.GetParameters.Length = 1)
        m.Invoke(c, {If(e, EventArgs.Empty)})
    End Sub

    Private Shared Sub Commit(ByVal combo As ComboBox, ByVal text As String)
        ' IndexOf gives -1 for text that is not listed, which clears the selection.
        combo.SelectedIndex = combo.Items.IndexOf(text)
        Raise(combo, "OnSelectionChangeCommitted")
    End Sub

    Private Shared Sub CellClick(ByVal g As DataGridView, ByVal col As Integer, ByVal row As Integer)
        ' A hidden column's cell cannot be made current, so column 1 stands in while the event
        ' still reports col.
        g.CurrentCell = g.Rows(row).Cells(If(g.Columns(col).Visible, col, 1))
        Raise(g, "OnCellContentClick", New DataGridViewCellEventArgs(col, row))
    End Sub

    Private Shared Sub SaveConcession(ByVal a As ConcessionAddForm, ByVal amount As String)
        a.ConcessionTextBox.Text = amount
        a.ConcessionRemarksTextBox.Text = "Sibling"
        a.ShowButton.PerformClick()
        ' The add form is closed if the Save left it open, for example after a refusal.
        If a.Visible Then a.Close()
    End Sub

    Private Shared Function Summary(ByVal f As FeeConcessionEntryForm) As String()
        Return (From r As DataGridViewRow In f.DataGridView1.Rows Select s = String.Format("{0}={1}", r.Cells(0).Value, r.Cells(1).Value)).ToArray
    End Function

    Private Shared Function PdfText(ByVal pdf As String) As String
        Dim txt = Path.Combine(Path.GetTempPath, "smgs-fees-slips.txt")
        ' WaitForExit makes sure the text file is fully written before it is read.
        Process.Start("pdftotext", """" & pdf & """ """ & txt & """").WaitForExit()
        Return File.ReadAllText(txt)
    End Function

    ''' <summary>
    ''' Answers the screens as the user would: a message box that asks gets Yes, any other is closed;
    ''' each text is kept; a dialog named in Dialogs is handed to its action once, after the tick.
    ''' </summary>
    Private Class Answerer
        Implements IDisposable
        ''' <summary>
        ''' Messages keeps every message box text in the order shown. Dialogs maps a form type name
        ''' to the action that drives it.
        ''' </summary>
        Public ReadOnly Messages As New List(Of String)
        Public ReadOnly Dialogs As New Dictionary(Of String, Action(Of Form))
        ''' <summary>
        ''' Handled stops a form from being answered twice across ticks and holds the dialogs for
        ''' disposal.
        ''' </summary>
        Private ReadOnly Handled As New List(Of Form)
        Private WithEvents TickTimer As New Timer With {.Interval = 50, .Enabled = True}

        Private Sub TickTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TickTimer.Tick
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                ' Message boxes are found by the type name MessageBoxForm, and their text is read
                ' from the msgbox_text field.
                If f.GetType.Name = "MessageBoxForm" AndAlso Not Handled.Contains(f) Then
                    Handled.Add(f)
                    Messages.Add(Field(f, "msgbox_text"))
                    ' The "&" of the button's access key is removed before comparing. A box
                    ' without a Yes button is simply closed.
                    Dim yes = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                    If yes IsNot Nothing Then yes.PerformClick() Else f.Close()
                ElseIf f.Visible AndAlso Dialogs.ContainsKey(f.GetType.Name) AndAlso Not Handled.Contains(f) Then
                    Handled.Add(f)
                    ' Run once this tick is over: Mono does not tick a timer again inside its own tick,
                    ' so a message box that the action brings up could not be answered from here.
                    f.BeginInvoke(Dialogs(f.GetType.Name), f)
                End If
            Next
        End Sub

        ' The dialogs are disposed here: left to their finalizers, Mono's owned forms fail at unload.
        Public Sub Dispose() Implements IDisposable.Dispose
            ' The timer is stopped first, so no tick runs while the handled forms are being
            ' disposed.
            TickTimer.Dispose()
            For Each f In Handled
                f.Dispose()
            Next
        End Sub
    End Class
End Class
