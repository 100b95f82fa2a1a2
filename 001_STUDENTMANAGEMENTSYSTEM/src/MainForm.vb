''' <summary>
''' The main window of a school management application: it restores its session settings on load,
''' then acts as a launcher whose menu and toolbar handlers each open another form. MainForm_Load
''' sizes the window to the screen and styles the tool strip. For the Admin user it can first run a
''' modal first-login setup dialog, then loads holiday and school data, rebuilds the logo from
''' stored bytes and copies per-user receipt and print flags out of LInfo.xml. It then enables or
''' hides the SMS, Email and Web items according to the global ProductType and P_Web values. Several
''' handlers admit only when P_user equals "Admin" and otherwise write a notice to MessageLabel, and
''' closing the window closes frmlogin and then ends the whole process.
''' </summary>
Public Class MainForm
#Region "Form Controls"
    ''' <summary>
    ''' Runs whenever this window is closing, whether from the title bar or from one of the Close
    ''' handlers below, so every way out of the main window passes through here.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The login form is closed before End because End stops the process at once; the VB End
        ' statement runs no further code, so no later closing logic, Dispose or Finalize calls
        ' happen after it.
        frmlogin.Close()
        End
    End Sub
#End Region

#Region "LOADS"
    ''' <summary>
    ''' Builds the session once, when the form loads: layout and styling first, then the optional
    ''' first-login dialog, then school data, logo, per-user flags and finally menu visibility. The
    ''' first-login dialog must come before GetSchool so that whatever it records is already in
    ''' place when the school name and logo are read below.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SettingsData, Infoset As DataSet
        Dim f As frmschoolname
        ' Uses the working area rather than the full screen bounds, so the window fills the screen
        ' without covering the taskbar.
        Me.Size = New Size(My.Computer.Screen.WorkingArea.Width, My.Computer.Screen.WorkingArea.Height)
        ' The renderer is assigned to the strip before ToolStrip_Background is called on it, so
        ' the background call acts on a strip that already draws through this renderer.
        Dim render As New BaseRender()
        Me.ToolStrip1.Renderer = render
        render.ToolStrip_Background(ToolStrip1)
        ' Only the exact string "Admin" triggers the first-login check; every other user skips
        ' straight to loading holidays and school data.
        If P_user = "Admin" Then
            SettingsData = New DataSet
            ' A missing Settings.xml simply skips the first-login dialog instead of raising an
            ' error.
            If IO.File.Exists(Application.StartupPath & "\Settings.xml") = True Then
                SettingsData.ReadXml(Application.StartupPath & "\Settings.xml")
                ' Reads row 0 of the "Data" table without checking the table or row count, so the
                ' file must hold that table with at least one row; only the value "Y" opens the
                ' dialog.
                If SettingsData.Tables("Data").Rows(0).Item("FirstLogin") = "Y" Then
                    f = New frmschoolname
                    f.m_FirstLogin = True
                    ' ShowDialog is modal, so loading does not continue until the setup dialog
                    ' closes; m_FirstLogin is set beforehand so the dialog knows it was opened at
                    ' first login rather than from the SCHOOL INFO menu.
                    f.ShowDialog()
                End If
            End If
        End If

        ' Takes the global acadamicyear as its argument, so that value has to be set before this
        ' form loads.
        Employee_HolidaysClass.GetHolidays(acadamicyear)

        ' Fills the SchoolInfo data that the logo, the title and the Web drop-down handler all
        ' read after this point.
        SchoolInfoClass.GetSchool()

        'Logo
        If Not SchoolInfo.Logo Is Nothing Then
            ' The logo is stored as a serialized object graph, not as raw image file bytes, which
            ' is why it is rebuilt with a formatter rather than with Image.FromStream.
            Dim imageData As Byte() = SchoolInfo.Logo
            If Not imageData Is Nothing Then
                ' A zero-length array is treated like no logo at all, leaving LogoPictureBox
                ' unchanged.
                If imageData.Length > 0 Then
                    ' now reverse it
                    Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream(imageData, True)

                    ' BinaryFormatter rebuilds whatever types the stream names unless a binder
                    ' intervenes; assigning LogoBinder before Deserialize means each type the
                    ' formatter asks to bind must derive from Image, otherwise the
                    ' SerializationException it throws leaves this Load handler.
                    Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                    formatter.Binder = New LogoBinder()

                    ' Deserialize returns Object; it is assigned straight to the Image property,
                    ' for example a stored Bitmap graph becomes the displayed logo.
                    LogoPictureBox.Image = formatter.Deserialize(stream)
                End If
            End If
        End If

        ' The title shows the school name that GetSchool just loaded, so it follows any change
        ' made in the first-login dialog.
        ScreenTitle1.Text = SchoolInfo.SchoolName

        Infoset = New DataSet
        ' LInfo.xml holds per-user print settings; if the file is absent, ReceiptNoEnable and
        ' LaserPrint keep whatever values they already had.
        If IO.File.Exists(Application.StartupPath & "\LInfo.xml") = True Then

            Infoset.ReadXml(Application.StartupPath & "\LInfo.xml")

            Dim InfoRows() As DataRow
            ' Single quotes in the user name are doubled so the DataTable.Select filter stays one
            ' string literal: a user O'Neil becomes the expression UserId='O''Neil'.
            InfoRows = Infoset.Tables(0).Select("UserId='" & Replace(P_user, "'", "''") & "'")

            ' With no matching row the flags stay untouched; with several matches only the first
            ' row returned by Select is used.
            If InfoRows.Length > 0 Then

                ' Any value other than exactly "Enable", including an empty cell, turns receipt
                ' numbering off for this session.
                If InfoRows(0).Item("ReceiptNo") = "Enable" Then

                    ReceiptNoEnable = True

                Else

                    ReceiptNoEnable = False

                End If

                ' "Window" sets LaserPrint to True and every other PrintType value sets it to
                ' False, so the choice is two-way even though the column is free text.
                If InfoRows(0).Item("PrintType") = "Window" Then

                    LaserPrint = True

                Else

                    LaserPrint = False

                End If

            End If

        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Select Case ProductType
            ' The Standard product disables the three SMS and Email items but leaves them visible,
            ' so users still see them greyed out.
            Case "Standard"
                Me.SMSToolStripMenuItem.Enabled = False
                Me.EmailToolStripMenuItem.Enabled = False
                Me.SMSSENTLISTToolStripMenuItem.Enabled = False
            ' Any other product type only forces the same three items visible; their Enabled state
            ' is left exactly as the designer set it.
            Case Else
                Me.SMSToolStripMenuItem.Visible = True
                Me.EmailToolStripMenuItem.Visible = True
                Me.SMSSENTLISTToolStripMenuItem.Visible = True
        End Select
        ' When P_Web is not "Yes", every item under the Web drop-down is hidden, leaving the
        ' button with an empty list; the DropDownOpened handler below does nothing in that case.
        If P_Web = "Yes" Then
        Else
            For Each ii As ToolStripItem In Me.WebToolStripDropDownButton.DropDownItems
                ii.Visible = False
            Next
        End If
    End Sub
#End Region

#Region "FORMS LOADING"
    Private Sub btnLogin_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Closing this form goes through MainForm_FormClosing, which ends the application, so this
    ''' exit control quits the program and does not just hide the window.
    ''' </summary>
    Private Sub Btnexit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the progress view, despite the WITHDRAWAL name; each call builds a new
    ''' frmProgressView, so repeated clicks open separate windows.
    ''' </summary>
    Private Sub WITHDRAWALToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        Dim f As frmProgressView
        f = New frmProgressView
        f.Show()
    End Sub

    ''' <summary>
    ''' ShowDialog makes this ranking view modal, blocking the main window until it closes, while
    ''' RANKINGToolStripMenuItem below opens the same form modelessly.
    ''' </summary>
    Private Sub RANKINGSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        Dim f As frmRankingView
        f = New frmRankingView
        f.ShowDialog()
    End Sub

    Private Sub YearEndProcessToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        Dim F As frmPromotion
        F = New frmPromotion
        F.Show()
    End Sub

    Private Sub CourseCompletedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        Dim F As frmCC
        F = New frmCC
        F.Show()
    End Sub

    Private Sub WithDrawalToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        Dim F As frmWithDrawal
        F = New frmWithDrawal
        F.Show()
    End Sub

#Region "Admission"
    ''' <summary>
    ''' A new registration form is created on each click, so several entry windows can be open side
    ''' by side and each keeps its own data.
    ''' </summary>
    Private Sub ENTRYToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ENTRYToolStripMenuItem.Click
        Dim f As frmAdminRegister
        f = New frmAdminRegister()
        f.Show()
    End Sub


    Private Sub VIEWToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VIEWToolStripMenuItem.Click
        Dim f As New frmAdmissionRegView()
        f.Show()
    End Sub

    Private Sub ENTRYToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim f As frmAttendance = New frmAttendance
        f.Show()

    End Sub

    Private Sub VIEWToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 

        Dim f As frmAttendanceView = New frmAttendanceView()
        f.Show()
    End Sub
#End Region

#Region "Marks"
    Private Sub ENTRYToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ENTRYToolStripMenuItem2.Click
        Dim F As MarksEntryForm
        F = New MarksEntryForm
        F.Show()
    End Sub

    Private Sub RANKINGToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RANKINGToolStripMenuItem.Click
        Dim f As frmRankingView
        f = New frmRankingView()
        f.Show()
    End Sub

    Private Sub PROGRESSCARDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PROGRESSCARDToolStripMenuItem.Click
        Dim F As MarksExamStudentCardsForm
        F = New MarksExamStudentCardsForm
        F.Show()
    End Sub
#End Region

#Region "Fee"
    ''' <summary>
    ''' Fee entry is gated by the global P_FeeEntry flag instead of the user name.
    ''' </summary>
    Private Sub ENTRYToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        ' Unlike the Admin checks, a refused user gets no message here; the click simply does
        ' nothing.
        If P_FeeEntry = "Yes" Then
            Dim F As frmFeeTrans
            F = New frmFeeTrans
            F.Show()
        End If

    End Sub

    Private Sub DUESLISTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        Dim f As frmStufeeTransView
        f = New frmStufeeTransView()
        f.Show()
    End Sub

    Private Sub YEARENDPROCESSToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        Dim F As frmCC
        F = New frmCC
        F.Show()
    End Sub

    ''' <summary>
    ''' Despite its WITHDRAWAL name this item opens frmCC, the same form that the course-completed
    ''' and year-end items open.
    ''' </summary>
    Private Sub WITHDRAWALToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WITHDRAWALToolStripMenuItem2.Click
        Dim F As frmCC
        F = New frmCC()
        F.Show()
    End Sub

    ''' <summary>
    ''' The Admin gate is written out separately in each handler that needs it, so changing who may
    ''' open frmWithDrawal means editing every handler that opens it.
    ''' </summary>
    Private Sub WITHDRAWALToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WITHDRAWALToolStripMenuItem3.Click
        If P_user = "Admin" Then
            Dim F As frmWithDrawal
            F = New frmWithDrawal
            F.Show()
        Else
            ' Refusals are reported in the status label rather than in a dialog, so the user is
            ' not interrupted and the text stays until something overwrites it.
            MessageLabel.Text = "You Are Not Administrator"
        End If

    End Sub

#End Region

#End Region


#Region "Reports"

    ''' <summary>
    ''' The promotion form is opened from more than one handler, and each one that checks for Admin
    ''' repeats the same test.
    ''' </summary>
    Private Sub PROMOTIONToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PROMOTIONToolStripMenuItem1.Click
        If P_user = "Admin" Then
            Dim F As frmPromotion
            F = New frmPromotion
            F.Show()
        Else
            MessageLabel.Text = "You Are Not Administrator"
        End If
    End Sub


    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        If P_user = "Admin" Then
            Dim F As frmFeeMaster
            F = New frmFeeMaster
            F.Show()
        Else
            MessageLabel.Text = "You Are Not Administrator"
        End If

    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        If P_user = "Admin" Then
            Dim F As frmClassFeeMaster
            F = New frmClassFeeMaster
            F.Show()
        Else
            MessageLabel.Text = "You Are Not Administrator"
        End If

    End Sub

    ''' <summary>
    ''' Shows EmployeeHolidaysForm through its name rather than a New instance, so repeated clicks
    ''' act on that same object instead of opening extra copies the way the New-based handlers do.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        If P_user = "Admin" Then
            EmployeeHolidaysForm.Show()

        Else
            MessageLabel.Text = "You Are Not Administrator"
        End If

    End Sub

    Private Sub DUESLISTToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        Dim F As frmFeeReport
        F = New frmFeeReport
        F.Show()
    End Sub

    ''' <summary>
    ''' Opens the same school details form as the first-login path in MainForm_Load, but modelessly
    ''' and without setting m_FirstLogin.
    ''' </summary>
    Private Sub SCHOOLINFOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SCHOOLINFOToolStripMenuItem.Click
        If P_user = "Admin" Then
            Dim F As frmschoolname
            F = New frmschoolname()
            F.Show()
        Else
            MessageLabel.Text = "You Are Not Administrator"
        End If
    End Sub


#End Region


    ''' <summary>
    ''' Ends the whole application, because closing this window runs MainForm_FormClosing and its
    ''' End statement.
    ''' </summary>
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        Me.Close()
    End Sub

    Private Sub ToolStripDropDownButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub FeeDueRemainderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim F As frmFeeDueSlip
        F = New frmFeeDueSlip
        F.Show()
    End Sub

    Private Sub ToDayBirthToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' TC and Study are short form names used as they stand; each click creates and shows a new
    ''' instance.
    ''' </summary>
    Private Sub TCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TCToolStripMenuItem.Click
        Dim F As TC
        F = New TC
        F.Show()
    End Sub

    Private Sub StudyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StudyToolStripMenuItem.Click
        Dim F As Study
        F = New Study
        F.Show()
    End Sub

    ''' <summary>
    ''' User privileges are managed only by the Admin account; other users get the status-label
    ''' notice.
    ''' </summary>
    Private Sub USERPRIVILEGESToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles USERPRIVILEGESToolStripMenuItem.Click
        If P_user = "Admin" Then
            Dim F As frmUsers
            F = New frmUsers
            F.Show()
        Else
            MessageLabel.Text = "You Are Not Administrator"
        End If

    End Sub

#Region "ACCOUNTS"

    ''' <summary>
    ''' The accounts, purchases and transport handlers all call Show on the form name itself and
    ''' never construct a form, so each of those items refers to one shared object rather than a
    ''' fresh window per click.
    ''' </summary>
    Private Sub OVERHEADSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        OverHeadsForm.Show()
    End Sub

    Private Sub HEADSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        HeadsForm.Show()
    End Sub

    Private Sub SUBHEADSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        SubHeadsForm.Show()
    End Sub

    Private Sub PAYMENTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        PaymentForm.Show()
    End Sub

    Private Sub RECEIPTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        ReceiptForm.Show()
    End Sub

    Private Sub JVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        JVForm.Show()
    End Sub

#End Region

#Region "PURCHASES"

    Private Sub ITEMMASTERToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        ItemMasterForm.Show()
    End Sub

    Private Sub SUPPLIERSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        SupplierMasterForm.Show()
    End Sub

    Private Sub PURCHASESToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        PurchaseForm.Show()
    End Sub

    Private Sub STORESToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        StoresForm.Show()
    End Sub

    Private Sub ITEMGROUPSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        ItemGroupsForm.Show()
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        UnitsForm.Show()
    End Sub

#End Region

#Region "REPORTS"

    Private Sub SUPPLIERSREPORTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        PurchaseReportsForm.Show()
    End Sub

    Private Sub STORESREPORTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        StoresReportForm.Show()
    End Sub

    Private Sub STOCKREPORTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        StockReportForm.Show()
    End Sub

#End Region

#Region "TRANSPORT"

    Private Sub ROUTEMASTERToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        RouteMasterForm.Show()
    End Sub

    Private Sub POINTMASTERToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        PointMasterForm.Show()
    End Sub

    Private Sub ENTRYToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The transport fee entry, view and edit handlers each show a separate form and share no
        ' state in this class.
        frmFeeTransportEntry.Show()
    End Sub

    Private Sub VIEWToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        frmFeeTransportView.Show()

    End Sub

    Private Sub EDITToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        frmFeeTransportEdit.Show()

    End Sub

    Private Sub TRANSPORTSETTINGSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 

        frmTransportFeeSettings.Show()

    End Sub

#End Region

#Region "FEE TRANSACTIONS"

    Private Sub CONSOLIDATEDFEESToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CONSOLIDATEDFEESToolStripMenuItem.Click
        ConsolidatedFeeForm.Show()
    End Sub

    Private Sub CLASSWISEDUESToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CLASSWISEDUESToolStripMenuItem.Click
        ClassWiseStudentDuesForm.Show()
    End Sub

    Private Sub SECTIONROLLNOALLOTMENTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SECTIONROLLNOALLOTMENTToolStripMenuItem.Click
        SectionRollNoAllotmentForm.Show()
    End Sub

    Private Sub ENTRYToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        ClassFeeConcessionMasterForm.Show()
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 

        FeeSettingsForm.Show()

    End Sub

#End Region

#Region "SALARY"

    Private Sub EmployeeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        EmployeeEntryForm.Show()
    End Sub

    Private Sub ATTENDANCEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EmployeeAttendanceForm.Show()
    End Sub

    Private Sub HOLIDAYSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub SALARYToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        EmployeeSalaryForm.Show()
    End Sub

    Private Sub ATTENDANCEREPORTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        EmployeeAttendanceReportForm.Show()
    End Sub

    Private Sub ATTENDANCEEMPREPORTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        EmployeeAttendanceByIdForm.Show()
    End Sub

#End Region


    Private Sub DAILYFEESToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAILYFEESToolStripMenuItem.Click
        FeeDailyTransForm.Show()
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        AdmissionReportsForm.Show()
    End Sub

    Private Sub STUDENTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        AttendanceByStudentForm.Show()
    End Sub

    Private Sub ATTENDANCEBYCLASSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        AttendanceByClassForm.Show()
    End Sub

    Private Sub ATTENDANCEBYSCHOOLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        AttendanceByAcademicYearForm.Show()
    End Sub

    Private Sub GeneralCorrespondanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub SEARCHToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SEARCHToolStripMenuItem.Click
        ' Search opens a new frmFind each time, so several searches can be open at once.
        Dim F As New frmFind()
        F.Show()
    End Sub

    Private Sub STUDENTSUMMARYToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles STUDENTSUMMARYToolStripMenuItem.Click
        Dim f As frmStufeeTransView
        f = New frmStufeeTransView()
        f.Show()
    End Sub

    Private Sub LEDGERToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        LedgerForm.Show()
    End Sub

    Private Sub CONTRAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        ContraForm.Show()
    End Sub

    Private Sub DAYBOOKToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        DayBookForm.Show()
    End Sub

    Private Sub INTIMATIONSLIPSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles INTIMATIONSLIPSToolStripMenuItem.Click
        FeeIntimationLettersForm.Show()
    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        ' VB does not allow a statement to begin with New, so Call is used to construct BackUpForm
        ' and show it in a single statement; no reference is kept afterwards.
        Call New BackUpForm().Show()
    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        RestoreForm.Show()
    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' These handlers open the same forms as the FEE TRANSACTIONS and purchases regions above,
    ''' letting a second set of menu items reach each form.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FeeDailyTransForm.Show()
    End Sub

    Private Sub ToolStripMenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ConsolidatedFeeForm.Show()
    End Sub

    Private Sub ToolStripMenuItem6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClassWiseStudentDuesForm.Show()
    End Sub

    Private Sub ToolStripMenuItem8_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        FeeTransViewForm.Show()

    End Sub

    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        FeeIntimationLettersForm.Show()

    End Sub

    Private Sub SUPPLIERSMASToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SupplierMasterForm.Show()
    End Sub

    Private Sub ITEMSMASTERToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ItemMasterForm.Show()
    End Sub

    Private Sub ITEMSGROUPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ItemGroupsForm.Show()
    End Sub

    Private Sub UNITSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        UnitsForm.Show()
    End Sub

    Private Sub ROUTEMASTERToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        RouteMasterForm.Show()

    End Sub

    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PointMasterForm.Show()
    End Sub

    Private Sub TRASPORTSETTINGSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 

        frmTransportFeeSettings.Show()

    End Sub

    ''' <summary>
    ''' Same Admin-gated opening of frmFeeMaster as ToolStripMenuItem1_Click, attached to the FEE
    ''' HEADS item.
    ''' </summary>
    Private Sub FEEHEADSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If P_user = "Admin" Then
            Dim F As frmFeeMaster
            F = New frmFeeMaster
            F.Show()
        Else
            MessageLabel.Text = "You Are Not Administrator"
        End If

    End Sub

    Private Sub CLASSWISEFEEMASTERToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If P_user = "Admin" Then
            Dim F As frmClassFeeMaster
            F = New frmClassFeeMaster
            F.Show()
        Else
            MessageLabel.Text = "You Are Not Administrator"
        End If
    End Sub


    Private Sub RECEIPTNOSETTINGToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        FeeSettingsForm.Show()
    End Sub


    Private Sub ToolStripDropDownButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton1.Click

    End Sub

    Private Sub CONCESSIONSTUDENTSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmFeeConcessionStudents.Show()
    End Sub


    ''' <summary>
    ''' The birthday list is created fresh on every click, so it reflects the data at the moment it
    ''' opens.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Dim f As New frmBirthdaylist
        f.Show()
    End Sub

    Private Sub CASTEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim c As New CasteForm
        c.Show()
    End Sub
    Private Sub CASTECATEGORYToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim c As New CasteCategoryForm
        c.Show()
    End Sub

    Private Sub RELIGIONSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim c As New ReligionForm
        c.Show()

    End Sub

    Private Sub RANKINGToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RANKINGToolStripMenuItem1.Click
        Dim F As MarksRankingForm
        F = New MarksRankingForm
        F.Show()
    End Sub

    Private Sub VIEWToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VIEWToolStripMenuItem2.Click
        Dim F As MarksEntryViewForm
        F = New MarksEntryViewForm
        F.Show()
    End Sub

    Private Sub SECTIONSAVERAGEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SECTIONSAVERAGEToolStripMenuItem.Click
        Dim F As MarksSubjectAverageForm
        F = New MarksSubjectAverageForm
        F.Show()
    End Sub

    Private Sub EXAMSAVERAGEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EXAMSAVERAGEToolStripMenuItem.Click
        Dim f As MarksExamAverageForm
        f = New MarksExamAverageForm
        f.Show()
    End Sub

    Private Sub STUDENTEXAMSAVERAGEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles STUDENTEXAMSAVERAGEToolStripMenuItem.Click
        Dim f As MarksExamStudentAverageForm
        f = New MarksExamStudentAverageForm
        f.Show()
    End Sub

    Private Sub EXAMGRADESToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EXAMGRADESToolStripMenuItem.Click
        Dim f As MarksGradesForm
        f = New MarksGradesForm
        f.Show()
    End Sub

    Private Sub TOPRANKINGSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TOPRANKINGSToolStripMenuItem.Click
        Dim F As MarksTopRankingForm
        F = New MarksTopRankingForm
        F.Show()
    End Sub

    Private Sub PROGRESSCARDALLEXAMSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PROGRESSCARDALLEXAMSToolStripMenuItem.Click
        Dim F As MarksExamStudentCardsForm
        F = New MarksExamStudentCardsForm
        F.Show()
    End Sub

    Private Sub CHANGEADMINNOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHANGEADMINNOToolStripMenuItem.Click
        Dim F As AdminNoChangeForm
        F = New AdminNoChangeForm
        F.Show()
    End Sub

    Private Sub CLASSSTRENGTHToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CLASSSTRENGTHToolStripMenuItem.Click
        Dim F As ClassWiseStrengthForm
        F = New ClassWiseStrengthForm
        F.Show()
    End Sub

    Private Sub ToolStripMenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem17.Click
        Dim F As MarksExamStudentCardsFailForm
        F = New MarksExamStudentCardsFailForm
        F.Show()
    End Sub

    Private Sub ToolStripMenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim f As New frmClassFeeMasterNew
        f.Show()

    End Sub

    Private Sub TODAYABSENTSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim F As TodayAbsentsForm
        F = New TodayAbsentsForm
        F.Show()
    End Sub

    ''' <summary>
    ''' This item is disabled for the Standard product by MainForm_Load, so this handler can only
    ''' run for other product types.
    ''' </summary>
    Private Sub EmailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailToolStripMenuItem.Click
        Dim f As EmailSettingsForm
        f = New EmailSettingsForm
        f.Show()
    End Sub

    Private Sub ABSENTSBETWEENDATESToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As New AbsentsBetweenForm
        f.Show()
    End Sub

    Private Sub ATTENDANCEPERCENTAGEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As AttendanceBetweenForm
        f = New AttendanceBetweenForm
        f.Show()
    End Sub

    Private Sub ABSENTSSUMMARYToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As New AbsentsSummaryForm
        f.Show()

    End Sub

    Private Sub ATTENDANCEAVERAGEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As New AttendanceAverageForm
        f.Show()
    End Sub

    ''' <summary>
    ''' Opens the same SMS sent list as SMSSENTLISTToolStripMenuItem_Click_1, which is the handler
    ''' that carries the Handles clause for that menu item.
    ''' </summary>
    Private Sub SMSSENTLISTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As New AbsentsSMSSentListForm
        f.Show()
    End Sub

    Private Sub FEECONCESSIONENTRYToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim F As New FeeConcessionEntryForm
        F.Show()
    End Sub

    Private Sub ENTRYToolStripMenuItem5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmFeeExtraEntry.Show()
    End Sub

    Private Sub ToolStripMenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmFeeExtraView.Show()
    End Sub

    Private Sub ToolStripMenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmFeeExtraEdit.Show()
    End Sub

    Private Sub SCHOOLFEESTRUCTUREToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SchoolFeeStructureForm.Show()

    End Sub

    Private Sub BETWEENDATESFEECOLLECTIONToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        FeeDailyTransBetweenForm.Show()

    End Sub

    Private Sub CANCELLEDRECEIPTSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CancelledReceiptsForm.Show()
    End Sub

    Private Sub PROFILESREPORTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EmpProfilesForm.Show()
    End Sub

    Private Sub SALARYLISTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EmpProfileSalaryForm.Show()
    End Sub

    Private Sub STUDENTWISESUBJECTPERFORMANCEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles STUDENTWISESUBJECTPERFORMANCEToolStripMenuItem.Click
        SubjectPerformanceReportForm.Show()
    End Sub


#Region "EXPORT"
    Private Sub ProfileHeadingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProfileHeadingsToolStripMenuItem.Click

    End Sub

    Private Sub MarksHeadingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarksHeadingsToolStripMenuItem.Click

    End Sub

    Private Sub FeeHeadingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ProfilesExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProfilesExportToolStripMenuItem.Click

    End Sub

    Private Sub FeesExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FeesExportForm.Show()
    End Sub

    Private Sub MarksExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ClassInfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ClassInfoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The export handlers show shared form objects by name, so reopening an export returns to the
    ''' same window object rather than starting a new one.
    ''' </summary>
    Private Sub ProfilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProfilesToolStripMenuItem.Click
        ProfilesExportForm.Show()
    End Sub

    Private Sub ExamInfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MarksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarksToolStripMenuItem.Click
        MarksExportForm.Show()
    End Sub
#End Region


#Region "HEADINGS"
    ''' <summary>
    ''' The headings forms are reached through the HEADINGS items;
    ''' ProfileHeadingsToolStripMenuItem_Click and MarksHeadingsToolStripMenuItem_Click in the
    ''' EXPORT region have empty bodies.
    ''' </summary>
    Private Sub ProfilesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProfilesToolStripMenuItem1.Click
        ProfileHeadingsForm.Show()
    End Sub

    Private Sub MarksToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarksToolStripMenuItem1.Click
        MarksHeadingsForm.Show()
    End Sub

    Private Sub FeesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeesToolStripMenuItem1.Click
        FeesHeadingsForm.Show()
    End Sub

    Private Sub ClassesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClassesToolStripMenuItem.Click
        ClassInfoExportForm.Show()
    End Sub

    Private Sub ExamsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExamsToolStripMenuItem.Click
        ExamsExportForm.Show()
    End Sub


    ''' <summary>
    ''' Shows FeesExportForm, the same object FeesExportToolStripMenuItem_Click shows.
    ''' </summary>
    Private Sub FeesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeesToolStripMenuItem.Click
        FeesExportForm.Show()
    End Sub

    Private Sub ProfilesToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProfilesToolStripMenuItem2.Click
        StudentsViewForm.Show()
    End Sub

    Private Sub MarksToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarksToolStripMenuItem2.Click
        MarksViewForm.Show()
    End Sub

    Private Sub FeesToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeesToolStripMenuItem2.Click
        FeesViewForm.Show()
    End Sub

    Private Sub FeesToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeesToolStripMenuItem3.Click
        FeesTotalHeadingsForm.Show()
    End Sub

    Private Sub FeesToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeesToolStripMenuItem4.Click
        FeesTotalExportForm.Show()
    End Sub

    Private Sub TodayAbsentsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodayAbsentsToolStripMenuItem1.Click
        TodayAbsentsWebForm.Show()
    End Sub
#End Region

    Private Sub TEMPLATESToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEMPLATESToolStripMenuItem.Click
        Dim f As MobileSMSSettingsForm
        f = New MobileSMSSettingsForm
        f.Show()
    End Sub

    Private Sub MOBILECOMPORTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MOBILECOMPORTToolStripMenuItem.Click
        Dim F As ComPortSettingsForm
        F = New ComPortSettingsForm
        F.Show()
    End Sub

    Private Sub EMPTYPESToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EmpTypesForm.Show()
    End Sub

    ''' <summary>
    ''' Same Admin check and form as PROMOTIONToolStripMenuItem1_Click; both menu items lead to one
    ''' promotion screen.
    ''' </summary>
    Private Sub PROMOTIONToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PROMOTIONToolStripMenuItem.Click
        If P_user = "Admin" Then
            Dim F As frmPromotion
            F = New frmPromotion
            F.Show()
        Else
            MessageLabel.Text = "You Are Not Administrator"
        End If
    End Sub

    ''' <summary>
    ''' Admin-gated route to frmWithDrawal, matching WITHDRAWALToolStripMenuItem3_Click.
    ''' </summary>
    Private Sub WITHDRAWALToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WITHDRAWALToolStripMenuItem.Click
        If P_user = "Admin" Then
            Dim F As frmWithDrawal
            F = New frmWithDrawal
            F.Show()
        Else
            MessageLabel.Text = "You Are Not Administrator"
        End If
    End Sub

    Private Sub COURSECOMPLETEDSTUDENTSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COURSECOMPLETEDSTUDENTSToolStripMenuItem.Click
        Dim F As frmCC
        F = New frmCC
        F.Show()
    End Sub

    Private Sub ADMISSIONSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ADMISSIONSToolStripMenuItem.Click
        AdmissionReportsForm.Show()
    End Sub

    Private Sub CLASSWISESTRENGTHToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CLASSWISESTRENGTHToolStripMenuItem.Click
        Dim F As ClassWiseStrengthForm
        F = New ClassWiseStrengthForm
        F.Show()
    End Sub

    Private Sub FeesToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeesToolStripMenuItem5.Click
        Dim F As FeesTotalViewForm
        F = New FeesTotalViewForm
        F.Show()
    End Sub

    Private Sub ToolStripMenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem22.Click
        Dim F As AttendanceViewForm
        F = New AttendanceViewForm
        F.Show()
    End Sub

    ''' <summary>
    ''' Runs on every opening of the Web drop-down, checking online that the school is known before
    ''' the user picks an item.
    ''' </summary>
    Private Sub WebToolStripDropDownButton_DropDownOpened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebToolStripDropDownButton.DropDownOpened

        If P_Web = "Yes" Then

            Try
                ' School_InfoClass is looked up with SchoolInfo.Website, the same SchoolInfo that
                ' MainForm_Load read the school name and logo from.
                With School_InfoClass
                    .GetSchoolByWebSite(SchoolInfo.Website)
                    ' A school id of 0 after the lookup means no school was matched; all web items
                    ' are hidden, and nothing in this handler makes them visible again on later
                    ' openings.
                    If .GetSchoolId = 0 Then
                        For Each ii As ToolStripItem In Me.WebToolStripDropDownButton.DropDownItems
                            ii.Visible = False
                        Next
                    End If
                End With
            Catch ex As Exception
                ' Any failure during the lookup also hides every web item, so the user cannot pick
                ' an online action whose school check did not complete.
                For Each ii As ToolStripItem In Me.WebToolStripDropDownButton.DropDownItems
                    ii.Visible = False
                Next
                ' Only the exception text is shown; the error is not logged or rethrown and the
                ' drop-down stays open with its items hidden.
                MessageBox.Show(ex.Message)
            End Try

        End If

    End Sub

    Private Sub ATTENDANCEALLEMPLOYEESToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EmployeeAttendanceReportForm.Show()
    End Sub

    Private Sub ATTENDANCEINDIVIDUALToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EmployeeAttendanceByIdForm.Show()
    End Sub

    Private Sub EMPLOYEEPROFILEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EmpProfilesForm.Show()
    End Sub

    Private Sub SALARYLISTToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EmpProfileSalaryForm.Show()
    End Sub

    ''' <summary>
    ''' Carries the Handles clause for the SMS SENT LIST item, which MainForm_Load disables when the
    ''' product is Standard.
    ''' </summary>
    Private Sub SMSSENTLISTToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SMSSENTLISTToolStripMenuItem.Click
        Dim f As AbsentsSMSSentListForm
        f = New AbsentsSMSSentListForm
        f.Show()
    End Sub

    ''' <summary>
    ''' Opens the compiled help file that is expected to sit in the application startup folder.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Checking for the file first lets a missing help file produce a clear error box rather
        ' than an exception from Process.Start.
        If System.IO.File.Exists(Application.StartupPath & "\DIGITALSCHOOL.chm") Then
            ' Process.Start with a file path hands the .chm to the program the system associates
            ' with that extension, so this code needs no help viewer of its own.
            Call System.Diagnostics.Process.Start(Application.StartupPath & "\DIGITALSCHOOL.chm")
        Else
            MessageBox.Show("Help file not found", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ' Only image types may be read back from the stored logo data.
    Private Class LogoBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        ''' <summary>
        ''' BinaryFormatter calls this for the types it resolves while deserializing, passing the
        ''' assembly and type names recorded in the stream; returning a Type approves it, and
        ''' throwing stops the whole Deserialize call.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            ' Builds an assembly-qualified name, for example "System.Drawing.Bitmap,
            ' System.Drawing, ..." from typeName "System.Drawing.Bitmap" and the recorded
            ' System.Drawing assembly name.
            Dim t As Type = Type.GetType(typeName & ", " & assemblyName)
            ' A name that does not resolve, or a type that is not Image or derived from it, is
            ' rejected; Bitmap passes because it inherits from Image, while a type such as String
            ' throws.
            If t Is Nothing OrElse Not GetType(Image).IsAssignableFrom(t) Then
                Throw New System.Runtime.Serialization.SerializationException("Unexpected type in logo data")
            End If
            ' The resolved type is returned as it is, so the formatter builds exactly the type
            ' recorded in the stream once it has passed the Image check.
            Return t
        End Function
    End Class
End Class
