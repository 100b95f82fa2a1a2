<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits STUDENTMANAGEMENTSYSTEM.SkinForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator
        Me.ScreenTitle1 = New STUDENTMANAGEMENTSYSTEM.ScreenTitle(Me.components)
        Me.MessageLabel = New System.Windows.Forms.Label
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ENTRYToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VIEWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.SECTIONROLLNOALLOTMENTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.TCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StudyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SEARCHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.STUDENTSUMMARYToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CHANGEADMINNOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CLASSSTRENGTHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.REPORTSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ADMISSIONSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CLASSWISESTRENGTHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ENTRYToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.VIEWToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.AnalysisAndReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RANKINGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PROGRESSCARDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem
        Me.RANKINGToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SECTIONSAVERAGEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EXAMSAVERAGEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.STUDENTEXAMSAVERAGEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EXAMGRADESToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TOPRANKINGSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PROGRESSCARDALLEXAMSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.STUDENTWISESUBJECTPERFORMANCEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SMSSENTLISTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.CONSOLIDATEDFEESToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CLASSWISEDUESToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DAILYFEESToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.INTIMATIONSLIPSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripDropDownButton
        Me.PROMOTIONToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.WITHDRAWALToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.WITHDRAWALToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.SCHOOLINFOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.USERPRIVILEGESToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SMSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TEMPLATESToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MOBILECOMPORTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EmailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.YEARENDPROCESSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PROMOTIONToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WITHDRAWALToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.COURSECOMPLETEDSTUDENTSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator42 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator43 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.WebToolStripDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.ProfileHeadingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClassesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExamsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MarksHeadingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProfilesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MarksToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.FeesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.FeesToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ProfilesExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProfilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MarksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FeesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FeesToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TodayAbsentsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ProfilesToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.MarksToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.FeesToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.FeesToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox
        Me.ToolStrip1.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(141, 6)
        '
        'ScreenTitle1
        '
        Me.ScreenTitle1.BackColor = System.Drawing.Color.White
        Me.ScreenTitle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScreenTitle1.Location = New System.Drawing.Point(21, 21)
        Me.ScreenTitle1.Name = "ScreenTitle1"
        Me.ScreenTitle1.Size = New System.Drawing.Size(900, 16)
        Me.ScreenTitle1.TabIndex = 327
        Me.ScreenTitle1.Text = "Digital School"
        '
        'MessageLabel
        '
        Me.MessageLabel.BackColor = System.Drawing.Color.Transparent
        Me.MessageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MessageLabel.Location = New System.Drawing.Point(178, 352)
        Me.MessageLabel.Name = "MessageLabel"
        Me.MessageLabel.Size = New System.Drawing.Size(779, 85)
        Me.MessageLabel.TabIndex = 328
        Me.MessageLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.AutoSize = False
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(148, 20)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ENTRYToolStripMenuItem, Me.VIEWToolStripMenuItem, Me.ToolStripMenuItem11, Me.SECTIONROLLNOALLOTMENTToolStripMenuItem, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.SEARCHToolStripMenuItem, Me.STUDENTSUMMARYToolStripMenuItem, Me.CHANGEADMINNOToolStripMenuItem, Me.CLASSSTRENGTHToolStripMenuItem, Me.REPORTSToolStripMenuItem})
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(148, 95)
        Me.ToolStripButton1.Text = "ADMISSIONS"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ENTRYToolStripMenuItem
        '
        Me.ENTRYToolStripMenuItem.Image = CType(resources.GetObject("ENTRYToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ENTRYToolStripMenuItem.Name = "ENTRYToolStripMenuItem"
        Me.ENTRYToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.ENTRYToolStripMenuItem.Text = "ENTRY"
        '
        'VIEWToolStripMenuItem
        '
        Me.VIEWToolStripMenuItem.Image = CType(resources.GetObject("VIEWToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VIEWToolStripMenuItem.Name = "VIEWToolStripMenuItem"
        Me.VIEWToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.VIEWToolStripMenuItem.Text = "VIEW"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Image = CType(resources.GetObject("ToolStripMenuItem11.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(248, 22)
        Me.ToolStripMenuItem11.Text = "REPORT"
        Me.ToolStripMenuItem11.Visible = False
        '
        'SECTIONROLLNOALLOTMENTToolStripMenuItem
        '
        Me.SECTIONROLLNOALLOTMENTToolStripMenuItem.Image = CType(resources.GetObject("SECTIONROLLNOALLOTMENTToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SECTIONROLLNOALLOTMENTToolStripMenuItem.Name = "SECTIONROLLNOALLOTMENTToolStripMenuItem"
        Me.SECTIONROLLNOALLOTMENTToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.SECTIONROLLNOALLOTMENTToolStripMenuItem.Text = "SECTION/ROLL NO ALLOTMENT"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = CType(resources.GetObject("ToolStripMenuItem4.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(248, 22)
        Me.ToolStripMenuItem4.Text = "BIRTHDAY LIST"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TCToolStripMenuItem, Me.StudyToolStripMenuItem})
        Me.ToolStripMenuItem5.Image = CType(resources.GetObject("ToolStripMenuItem5.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(248, 22)
        Me.ToolStripMenuItem5.Text = "CERTIFICATES"
        '
        'TCToolStripMenuItem
        '
        Me.TCToolStripMenuItem.Image = My.Resources.Resources.File
        Me.TCToolStripMenuItem.Name = "TCToolStripMenuItem"
        Me.TCToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.TCToolStripMenuItem.Text = "TC"
        '
        'StudyToolStripMenuItem
        '
        Me.StudyToolStripMenuItem.Image = My.Resources.Resources.File
        Me.StudyToolStripMenuItem.Name = "StudyToolStripMenuItem"
        Me.StudyToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.StudyToolStripMenuItem.Text = "STUDY"
        '
        'SEARCHToolStripMenuItem
        '
        Me.SEARCHToolStripMenuItem.Image = CType(resources.GetObject("SEARCHToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SEARCHToolStripMenuItem.Name = "SEARCHToolStripMenuItem"
        Me.SEARCHToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.SEARCHToolStripMenuItem.Text = "STUDENT SEARCH"
        '
        'STUDENTSUMMARYToolStripMenuItem
        '
        Me.STUDENTSUMMARYToolStripMenuItem.Image = CType(resources.GetObject("STUDENTSUMMARYToolStripMenuItem.Image"), System.Drawing.Image)
        Me.STUDENTSUMMARYToolStripMenuItem.Name = "STUDENTSUMMARYToolStripMenuItem"
        Me.STUDENTSUMMARYToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.STUDENTSUMMARYToolStripMenuItem.Text = "STUDENT SUMMARY"
        Me.STUDENTSUMMARYToolStripMenuItem.Visible = False
        '
        'CHANGEADMINNOToolStripMenuItem
        '
        Me.CHANGEADMINNOToolStripMenuItem.Image = My.Resources.Resources.document
        Me.CHANGEADMINNOToolStripMenuItem.Name = "CHANGEADMINNOToolStripMenuItem"
        Me.CHANGEADMINNOToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.CHANGEADMINNOToolStripMenuItem.Text = "CHANGE ADMIN NO"
        '
        'CLASSSTRENGTHToolStripMenuItem
        '
        Me.CLASSSTRENGTHToolStripMenuItem.Image = CType(resources.GetObject("CLASSSTRENGTHToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CLASSSTRENGTHToolStripMenuItem.Name = "CLASSSTRENGTHToolStripMenuItem"
        Me.CLASSSTRENGTHToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.CLASSSTRENGTHToolStripMenuItem.Text = "CLASS STRENGTH"
        Me.CLASSSTRENGTHToolStripMenuItem.Visible = False
        '
        'REPORTSToolStripMenuItem
        '
        Me.REPORTSToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ADMISSIONSToolStripMenuItem, Me.CLASSWISESTRENGTHToolStripMenuItem})
        Me.REPORTSToolStripMenuItem.Image = CType(resources.GetObject("REPORTSToolStripMenuItem.Image"), System.Drawing.Image)
        Me.REPORTSToolStripMenuItem.Name = "REPORTSToolStripMenuItem"
        Me.REPORTSToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.REPORTSToolStripMenuItem.Text = "REPORTS"
        '
        'ADMISSIONSToolStripMenuItem
        '
        Me.ADMISSIONSToolStripMenuItem.Image = My.Resources.Resources.File
        Me.ADMISSIONSToolStripMenuItem.Name = "ADMISSIONSToolStripMenuItem"
        Me.ADMISSIONSToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ADMISSIONSToolStripMenuItem.Text = "ADMISSIONS"
        '
        'CLASSWISESTRENGTHToolStripMenuItem
        '
        Me.CLASSWISESTRENGTHToolStripMenuItem.Image = My.Resources.Resources.File
        Me.CLASSWISESTRENGTHToolStripMenuItem.Name = "CLASSWISESTRENGTHToolStripMenuItem"
        Me.CLASSWISESTRENGTHToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.CLASSWISESTRENGTHToolStripMenuItem.Text = "CLASS WISE STRENGTH"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(148, 6)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ENTRYToolStripMenuItem2, Me.VIEWToolStripMenuItem2, Me.AnalysisAndReportsToolStripMenuItem})
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(148, 83)
        Me.ToolStripButton4.Text = "MARKS"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ENTRYToolStripMenuItem2
        '
        Me.ENTRYToolStripMenuItem2.Image = CType(resources.GetObject("ENTRYToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ENTRYToolStripMenuItem2.Name = "ENTRYToolStripMenuItem2"
        Me.ENTRYToolStripMenuItem2.Size = New System.Drawing.Size(192, 22)
        Me.ENTRYToolStripMenuItem2.Text = "ENTRY"
        '
        'VIEWToolStripMenuItem2
        '
        Me.VIEWToolStripMenuItem2.Image = CType(resources.GetObject("VIEWToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.VIEWToolStripMenuItem2.Name = "VIEWToolStripMenuItem2"
        Me.VIEWToolStripMenuItem2.Size = New System.Drawing.Size(192, 22)
        Me.VIEWToolStripMenuItem2.Text = "VIEW"
        '
        'AnalysisAndReportsToolStripMenuItem
        '
        Me.AnalysisAndReportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RANKINGToolStripMenuItem, Me.PROGRESSCARDToolStripMenuItem, Me.ToolStripMenuItem17, Me.RANKINGToolStripMenuItem1, Me.SECTIONSAVERAGEToolStripMenuItem, Me.EXAMSAVERAGEToolStripMenuItem, Me.STUDENTEXAMSAVERAGEToolStripMenuItem, Me.EXAMGRADESToolStripMenuItem, Me.TOPRANKINGSToolStripMenuItem, Me.PROGRESSCARDALLEXAMSToolStripMenuItem, Me.STUDENTWISESUBJECTPERFORMANCEToolStripMenuItem, Me.SMSSENTLISTToolStripMenuItem})
        Me.AnalysisAndReportsToolStripMenuItem.Image = CType(resources.GetObject("AnalysisAndReportsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AnalysisAndReportsToolStripMenuItem.Name = "AnalysisAndReportsToolStripMenuItem"
        Me.AnalysisAndReportsToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.AnalysisAndReportsToolStripMenuItem.Text = "ANALYSIS && REPORTS"
        '
        'RANKINGToolStripMenuItem
        '
        Me.RANKINGToolStripMenuItem.Image = My.Resources.Resources.File
        Me.RANKINGToolStripMenuItem.Name = "RANKINGToolStripMenuItem"
        Me.RANKINGToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.RANKINGToolStripMenuItem.Text = "RANKING"
        Me.RANKINGToolStripMenuItem.Visible = False
        '
        'PROGRESSCARDToolStripMenuItem
        '
        Me.PROGRESSCARDToolStripMenuItem.Image = My.Resources.Resources.button_ok
        Me.PROGRESSCARDToolStripMenuItem.Name = "PROGRESSCARDToolStripMenuItem"
        Me.PROGRESSCARDToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.PROGRESSCARDToolStripMenuItem.Text = "PROGRESS REPORT"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Image = My.Resources.Resources.File
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(298, 22)
        Me.ToolStripMenuItem17.Text = "FAIL STUDENTS"
        '
        'RANKINGToolStripMenuItem1
        '
        Me.RANKINGToolStripMenuItem1.Image = My.Resources.Resources.File
        Me.RANKINGToolStripMenuItem1.Name = "RANKINGToolStripMenuItem1"
        Me.RANKINGToolStripMenuItem1.Size = New System.Drawing.Size(298, 22)
        Me.RANKINGToolStripMenuItem1.Text = "RANKING"
        Me.RANKINGToolStripMenuItem1.Visible = False
        '
        'SECTIONSAVERAGEToolStripMenuItem
        '
        Me.SECTIONSAVERAGEToolStripMenuItem.Image = My.Resources.Resources.File
        Me.SECTIONSAVERAGEToolStripMenuItem.Name = "SECTIONSAVERAGEToolStripMenuItem"
        Me.SECTIONSAVERAGEToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.SECTIONSAVERAGEToolStripMenuItem.Text = "CLASS SECTION WISE PERFORMANCE"
        '
        'EXAMSAVERAGEToolStripMenuItem
        '
        Me.EXAMSAVERAGEToolStripMenuItem.Image = My.Resources.Resources.File
        Me.EXAMSAVERAGEToolStripMenuItem.Name = "EXAMSAVERAGEToolStripMenuItem"
        Me.EXAMSAVERAGEToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.EXAMSAVERAGEToolStripMenuItem.Text = "CLASS WISE - EXAM WISE PERFORMANCE"
        '
        'STUDENTEXAMSAVERAGEToolStripMenuItem
        '
        Me.STUDENTEXAMSAVERAGEToolStripMenuItem.Image = My.Resources.Resources.File
        Me.STUDENTEXAMSAVERAGEToolStripMenuItem.Name = "STUDENTEXAMSAVERAGEToolStripMenuItem"
        Me.STUDENTEXAMSAVERAGEToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.STUDENTEXAMSAVERAGEToolStripMenuItem.Text = "STUDENT PERFORMANCE"
        '
        'EXAMGRADESToolStripMenuItem
        '
        Me.EXAMGRADESToolStripMenuItem.Image = My.Resources.Resources.File
        Me.EXAMGRADESToolStripMenuItem.Name = "EXAMGRADESToolStripMenuItem"
        Me.EXAMGRADESToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.EXAMGRADESToolStripMenuItem.Text = "CLASS WISE - EXAM WISE GRADES"
        '
        'TOPRANKINGSToolStripMenuItem
        '
        Me.TOPRANKINGSToolStripMenuItem.Image = My.Resources.Resources.File
        Me.TOPRANKINGSToolStripMenuItem.Name = "TOPRANKINGSToolStripMenuItem"
        Me.TOPRANKINGSToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.TOPRANKINGSToolStripMenuItem.Text = "PERCENTAGE ANALYSIS"
        '
        'PROGRESSCARDALLEXAMSToolStripMenuItem
        '
        Me.PROGRESSCARDALLEXAMSToolStripMenuItem.Image = My.Resources.Resources.File
        Me.PROGRESSCARDALLEXAMSToolStripMenuItem.Name = "PROGRESSCARDALLEXAMSToolStripMenuItem"
        Me.PROGRESSCARDALLEXAMSToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.PROGRESSCARDALLEXAMSToolStripMenuItem.Text = "ALL EXAMS PROGRESS CARD"
        Me.PROGRESSCARDALLEXAMSToolStripMenuItem.Visible = False
        '
        'STUDENTWISESUBJECTPERFORMANCEToolStripMenuItem
        '
        Me.STUDENTWISESUBJECTPERFORMANCEToolStripMenuItem.Image = My.Resources.Resources.File
        Me.STUDENTWISESUBJECTPERFORMANCEToolStripMenuItem.Name = "STUDENTWISESUBJECTPERFORMANCEToolStripMenuItem"
        Me.STUDENTWISESUBJECTPERFORMANCEToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.STUDENTWISESUBJECTPERFORMANCEToolStripMenuItem.Text = "STUDENT WISE - SUBJECT PERFORMANCE"
        '
        'SMSSENTLISTToolStripMenuItem
        '
        Me.SMSSENTLISTToolStripMenuItem.Image = My.Resources.Resources.File
        Me.SMSSENTLISTToolStripMenuItem.Name = "SMSSENTLISTToolStripMenuItem"
        Me.SMSSENTLISTToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.SMSSENTLISTToolStripMenuItem.Text = "SMS SENT LIST"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(148, 6)
        '
        'CONSOLIDATEDFEESToolStripMenuItem
        '
        Me.CONSOLIDATEDFEESToolStripMenuItem.Name = "CONSOLIDATEDFEESToolStripMenuItem"
        Me.CONSOLIDATEDFEESToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'CLASSWISEDUESToolStripMenuItem
        '
        Me.CLASSWISEDUESToolStripMenuItem.Name = "CLASSWISEDUESToolStripMenuItem"
        Me.CLASSWISEDUESToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'DAILYFEESToolStripMenuItem
        '
        Me.DAILYFEESToolStripMenuItem.Name = "DAILYFEESToolStripMenuItem"
        Me.DAILYFEESToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'INTIMATIONSLIPSToolStripMenuItem
        '
        Me.INTIMATIONSLIPSToolStripMenuItem.Name = "INTIMATIONSLIPSToolStripMenuItem"
        Me.INTIMATIONSLIPSToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PROMOTIONToolStripMenuItem1, Me.WITHDRAWALToolStripMenuItem3, Me.WITHDRAWALToolStripMenuItem2})
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(148, 83)
        Me.ToolStripButton5.Text = "YEAR END PROCESS"
        Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'PROMOTIONToolStripMenuItem1
        '
        Me.PROMOTIONToolStripMenuItem1.Image = My.Resources.Resources.File
        Me.PROMOTIONToolStripMenuItem1.Name = "PROMOTIONToolStripMenuItem1"
        Me.PROMOTIONToolStripMenuItem1.Size = New System.Drawing.Size(249, 22)
        Me.PROMOTIONToolStripMenuItem1.Text = "PROMOTION"
        '
        'WITHDRAWALToolStripMenuItem3
        '
        Me.WITHDRAWALToolStripMenuItem3.Image = My.Resources.Resources.File
        Me.WITHDRAWALToolStripMenuItem3.Name = "WITHDRAWALToolStripMenuItem3"
        Me.WITHDRAWALToolStripMenuItem3.Size = New System.Drawing.Size(249, 22)
        Me.WITHDRAWALToolStripMenuItem3.Text = "WITHDRAWAL"
        '
        'WITHDRAWALToolStripMenuItem2
        '
        Me.WITHDRAWALToolStripMenuItem2.Image = My.Resources.Resources.File
        Me.WITHDRAWALToolStripMenuItem2.Name = "WITHDRAWALToolStripMenuItem2"
        Me.WITHDRAWALToolStripMenuItem2.Size = New System.Drawing.Size(249, 22)
        Me.WITHDRAWALToolStripMenuItem2.Text = "COURSE COMPLETED STUDENTS"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(148, 6)
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SCHOOLINFOToolStripMenuItem, Me.ToolStripMenuItem3, Me.USERPRIVILEGESToolStripMenuItem, Me.SMSToolStripMenuItem, Me.EmailToolStripMenuItem, Me.YEARENDPROCESSToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(148, 83)
        Me.ToolStripDropDownButton1.Text = "SETTINGS"
        Me.ToolStripDropDownButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SCHOOLINFOToolStripMenuItem
        '
        Me.SCHOOLINFOToolStripMenuItem.Image = My.Resources.Resources.Home
        Me.SCHOOLINFOToolStripMenuItem.Name = "SCHOOLINFOToolStripMenuItem"
        Me.SCHOOLINFOToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SCHOOLINFOToolStripMenuItem.Text = "SCHOOL INFO"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem3.Text = "HOLIDAYS LIST"
        Me.ToolStripMenuItem3.Visible = False
        '
        'USERPRIVILEGESToolStripMenuItem
        '
        Me.USERPRIVILEGESToolStripMenuItem.Image = My.Resources.Resources.reload
        Me.USERPRIVILEGESToolStripMenuItem.Name = "USERPRIVILEGESToolStripMenuItem"
        Me.USERPRIVILEGESToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.USERPRIVILEGESToolStripMenuItem.Text = "USER PRIVILEGES"
        '
        'SMSToolStripMenuItem
        '
        Me.SMSToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TEMPLATESToolStripMenuItem, Me.MOBILECOMPORTToolStripMenuItem})
        Me.SMSToolStripMenuItem.Image = My.Resources.Resources.phone_16
        Me.SMSToolStripMenuItem.Name = "SMSToolStripMenuItem"
        Me.SMSToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SMSToolStripMenuItem.Text = "SMS"
        '
        'TEMPLATESToolStripMenuItem
        '
        Me.TEMPLATESToolStripMenuItem.Image = My.Resources.Resources.File
        Me.TEMPLATESToolStripMenuItem.Name = "TEMPLATESToolStripMenuItem"
        Me.TEMPLATESToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.TEMPLATESToolStripMenuItem.Text = "TEMPLATES"
        '
        'MOBILECOMPORTToolStripMenuItem
        '
        Me.MOBILECOMPORTToolStripMenuItem.Image = My.Resources.Resources.File
        Me.MOBILECOMPORTToolStripMenuItem.Name = "MOBILECOMPORTToolStripMenuItem"
        Me.MOBILECOMPORTToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.MOBILECOMPORTToolStripMenuItem.Text = "MOBILE COMPORT"
        '
        'EmailToolStripMenuItem
        '
        Me.EmailToolStripMenuItem.Image = My.Resources.Resources.News4
        Me.EmailToolStripMenuItem.Name = "EmailToolStripMenuItem"
        Me.EmailToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.EmailToolStripMenuItem.Text = "EMAIL"
        '
        'YEARENDPROCESSToolStripMenuItem
        '
        Me.YEARENDPROCESSToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PROMOTIONToolStripMenuItem, Me.WITHDRAWALToolStripMenuItem, Me.COURSECOMPLETEDSTUDENTSToolStripMenuItem})
        Me.YEARENDPROCESSToolStripMenuItem.Image = My.Resources.Resources._26
        Me.YEARENDPROCESSToolStripMenuItem.Name = "YEARENDPROCESSToolStripMenuItem"
        Me.YEARENDPROCESSToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.YEARENDPROCESSToolStripMenuItem.Text = "YEAR END PROCESS"
        Me.YEARENDPROCESSToolStripMenuItem.Visible = False
        '
        'PROMOTIONToolStripMenuItem
        '
        Me.PROMOTIONToolStripMenuItem.Image = My.Resources.Resources.File
        Me.PROMOTIONToolStripMenuItem.Name = "PROMOTIONToolStripMenuItem"
        Me.PROMOTIONToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.PROMOTIONToolStripMenuItem.Text = "PROMOTION"
        '
        'WITHDRAWALToolStripMenuItem
        '
        Me.WITHDRAWALToolStripMenuItem.Image = My.Resources.Resources.File
        Me.WITHDRAWALToolStripMenuItem.Name = "WITHDRAWALToolStripMenuItem"
        Me.WITHDRAWALToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.WITHDRAWALToolStripMenuItem.Text = "WITHDRAWAL"
        '
        'COURSECOMPLETEDSTUDENTSToolStripMenuItem
        '
        Me.COURSECOMPLETEDSTUDENTSToolStripMenuItem.Image = My.Resources.Resources.File
        Me.COURSECOMPLETEDSTUDENTSToolStripMenuItem.Name = "COURSECOMPLETEDSTUDENTSToolStripMenuItem"
        Me.COURSECOMPLETEDSTUDENTSToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.COURSECOMPLETEDSTUDENTSToolStripMenuItem.Text = "COURSE COMPLETED STUDENTS"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(148, 6)
        '
        'ToolStripSeparator42
        '
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        Me.ToolStripSeparator42.Size = New System.Drawing.Size(148, 6)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = My.Resources.Resources.button_cance
        Me.ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(148, 51)
        Me.ToolStripButton6.Text = "EXIT"
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator43
        '
        Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
        Me.ToolStripSeparator43.Size = New System.Drawing.Size(148, 6)
        Me.ToolStripSeparator43.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton4, Me.ToolStripSeparator3, Me.ToolStripButton5, Me.ToolStripSeparator14, Me.ToolStripDropDownButton1, Me.ToolStripSeparator13, Me.WebToolStripDropDownButton, Me.ToolStripButton2, Me.ToolStripSeparator42, Me.ToolStripButton6, Me.ToolStripSeparator43})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(25, 55)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(150, 674)
        Me.ToolStrip1.TabIndex = 325
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'WebToolStripDropDownButton
        '
        Me.WebToolStripDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProfileHeadingsToolStripMenuItem, Me.MarksHeadingsToolStripMenuItem, Me.ProfilesExportToolStripMenuItem, Me.ViewToolStripMenuItem4})
        Me.WebToolStripDropDownButton.Image = CType(resources.GetObject("WebToolStripDropDownButton.Image"), System.Drawing.Image)
        Me.WebToolStripDropDownButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WebToolStripDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.WebToolStripDropDownButton.Name = "WebToolStripDropDownButton"
        Me.WebToolStripDropDownButton.Size = New System.Drawing.Size(148, 51)
        Me.WebToolStripDropDownButton.Text = "WEB"
        Me.WebToolStripDropDownButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.WebToolStripDropDownButton.Visible = False
        '
        'ProfileHeadingsToolStripMenuItem
        '
        Me.ProfileHeadingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClassesToolStripMenuItem, Me.ExamsToolStripMenuItem})
        Me.ProfileHeadingsToolStripMenuItem.Image = My.Resources.Resources.reload
        Me.ProfileHeadingsToolStripMenuItem.Name = "ProfileHeadingsToolStripMenuItem"
        Me.ProfileHeadingsToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.ProfileHeadingsToolStripMenuItem.Text = "Masters"
        '
        'ClassesToolStripMenuItem
        '
        Me.ClassesToolStripMenuItem.Image = My.Resources.Resources.File
        Me.ClassesToolStripMenuItem.Name = "ClassesToolStripMenuItem"
        Me.ClassesToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.ClassesToolStripMenuItem.Text = "Classes"
        '
        'ExamsToolStripMenuItem
        '
        Me.ExamsToolStripMenuItem.Image = My.Resources.Resources.File
        Me.ExamsToolStripMenuItem.Name = "ExamsToolStripMenuItem"
        Me.ExamsToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.ExamsToolStripMenuItem.Text = "Exams"
        '
        'MarksHeadingsToolStripMenuItem
        '
        Me.MarksHeadingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProfilesToolStripMenuItem1, Me.MarksToolStripMenuItem1, Me.FeesToolStripMenuItem1, Me.FeesToolStripMenuItem3})
        Me.MarksHeadingsToolStripMenuItem.Image = My.Resources.Resources.reload
        Me.MarksHeadingsToolStripMenuItem.Name = "MarksHeadingsToolStripMenuItem"
        Me.MarksHeadingsToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.MarksHeadingsToolStripMenuItem.Text = "Headings"
        '
        'ProfilesToolStripMenuItem1
        '
        Me.ProfilesToolStripMenuItem1.Image = My.Resources.Resources.File
        Me.ProfilesToolStripMenuItem1.Name = "ProfilesToolStripMenuItem1"
        Me.ProfilesToolStripMenuItem1.Size = New System.Drawing.Size(139, 22)
        Me.ProfilesToolStripMenuItem1.Text = "Profiles"
        '
        'MarksToolStripMenuItem1
        '
        Me.MarksToolStripMenuItem1.Image = My.Resources.Resources.File
        Me.MarksToolStripMenuItem1.Name = "MarksToolStripMenuItem1"
        Me.MarksToolStripMenuItem1.Size = New System.Drawing.Size(139, 22)
        Me.MarksToolStripMenuItem1.Text = "Marks"
        '
        'FeesToolStripMenuItem1
        '
        Me.FeesToolStripMenuItem1.Image = My.Resources.Resources.File
        Me.FeesToolStripMenuItem1.Name = "FeesToolStripMenuItem1"
        Me.FeesToolStripMenuItem1.Size = New System.Drawing.Size(139, 22)
        Me.FeesToolStripMenuItem1.Text = "Fee Receipts"
        '
        'FeesToolStripMenuItem3
        '
        Me.FeesToolStripMenuItem3.Image = My.Resources.Resources.File
        Me.FeesToolStripMenuItem3.Name = "FeesToolStripMenuItem3"
        Me.FeesToolStripMenuItem3.Size = New System.Drawing.Size(139, 22)
        Me.FeesToolStripMenuItem3.Text = "Fees"
        '
        'ProfilesExportToolStripMenuItem
        '
        Me.ProfilesExportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProfilesToolStripMenuItem, Me.MarksToolStripMenuItem, Me.FeesToolStripMenuItem, Me.FeesToolStripMenuItem4, Me.TodayAbsentsToolStripMenuItem1})
        Me.ProfilesExportToolStripMenuItem.Image = My.Resources.Resources.reload
        Me.ProfilesExportToolStripMenuItem.Name = "ProfilesExportToolStripMenuItem"
        Me.ProfilesExportToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.ProfilesExportToolStripMenuItem.Text = "Export"
        '
        'ProfilesToolStripMenuItem
        '
        Me.ProfilesToolStripMenuItem.Image = My.Resources.Resources.File
        Me.ProfilesToolStripMenuItem.Name = "ProfilesToolStripMenuItem"
        Me.ProfilesToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ProfilesToolStripMenuItem.Text = "Profiles"
        '
        'MarksToolStripMenuItem
        '
        Me.MarksToolStripMenuItem.Image = My.Resources.Resources.File
        Me.MarksToolStripMenuItem.Name = "MarksToolStripMenuItem"
        Me.MarksToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.MarksToolStripMenuItem.Text = "Marks"
        '
        'FeesToolStripMenuItem
        '
        Me.FeesToolStripMenuItem.Image = My.Resources.Resources.File
        Me.FeesToolStripMenuItem.Name = "FeesToolStripMenuItem"
        Me.FeesToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.FeesToolStripMenuItem.Text = "Fee Receipts"
        '
        'FeesToolStripMenuItem4
        '
        Me.FeesToolStripMenuItem4.Image = My.Resources.Resources.File
        Me.FeesToolStripMenuItem4.Name = "FeesToolStripMenuItem4"
        Me.FeesToolStripMenuItem4.Size = New System.Drawing.Size(152, 22)
        Me.FeesToolStripMenuItem4.Text = "Fees"
        '
        'TodayAbsentsToolStripMenuItem1
        '
        Me.TodayAbsentsToolStripMenuItem1.Image = My.Resources.Resources.File
        Me.TodayAbsentsToolStripMenuItem1.Name = "TodayAbsentsToolStripMenuItem1"
        Me.TodayAbsentsToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.TodayAbsentsToolStripMenuItem1.Text = "Today Absents"
        '
        'ViewToolStripMenuItem4
        '
        Me.ViewToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProfilesToolStripMenuItem2, Me.MarksToolStripMenuItem2, Me.FeesToolStripMenuItem2, Me.FeesToolStripMenuItem5, Me.ToolStripMenuItem22})
        Me.ViewToolStripMenuItem4.Image = My.Resources.Resources.reload
        Me.ViewToolStripMenuItem4.Name = "ViewToolStripMenuItem4"
        Me.ViewToolStripMenuItem4.Size = New System.Drawing.Size(124, 22)
        Me.ViewToolStripMenuItem4.Text = "View"
        '
        'ProfilesToolStripMenuItem2
        '
        Me.ProfilesToolStripMenuItem2.Image = My.Resources.Resources.File
        Me.ProfilesToolStripMenuItem2.Name = "ProfilesToolStripMenuItem2"
        Me.ProfilesToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.ProfilesToolStripMenuItem2.Text = "Profiles"
        '
        'MarksToolStripMenuItem2
        '
        Me.MarksToolStripMenuItem2.Image = My.Resources.Resources.File
        Me.MarksToolStripMenuItem2.Name = "MarksToolStripMenuItem2"
        Me.MarksToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.MarksToolStripMenuItem2.Text = "Marks"
        '
        'FeesToolStripMenuItem2
        '
        Me.FeesToolStripMenuItem2.Image = My.Resources.Resources.File
        Me.FeesToolStripMenuItem2.Name = "FeesToolStripMenuItem2"
        Me.FeesToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.FeesToolStripMenuItem2.Text = "Fee Receipts"
        '
        'FeesToolStripMenuItem5
        '
        Me.FeesToolStripMenuItem5.Image = My.Resources.Resources.File
        Me.FeesToolStripMenuItem5.Name = "FeesToolStripMenuItem5"
        Me.FeesToolStripMenuItem5.Size = New System.Drawing.Size(152, 22)
        Me.FeesToolStripMenuItem5.Text = "Fees"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Image = My.Resources.Resources.File
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem22.Text = "Today Absents"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(148, 83)
        Me.ToolStripButton2.Text = "HELP"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.LogoPictureBox.Image = My.Resources.Resources.MDI_Logo
        Me.LogoPictureBox.Location = New System.Drawing.Point(422, 273)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(318, 224)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoPictureBox.TabIndex = 329
        Me.LogoPictureBox.TabStop = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.ScreenTitle1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.Padding = New System.Windows.Forms.Padding(18, 0, 18, 12)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "MainForm"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ScreenTitle1 As STUDENTMANAGEMENTSYSTEM.ScreenTitle
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ENTRYToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VIEWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SECTIONROLLNOALLOTMENTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StudyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SEARCHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents STUDENTSUMMARYToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ENTRYToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RANKINGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PROGRESSCARDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CONSOLIDATEDFEESToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CLASSWISEDUESToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DAILYFEESToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents PROMOTIONToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WITHDRAWALToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WITHDRAWALToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SCHOOLINFOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents USERPRIVILEGESToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator42 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator43 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents INTIMATIONSLIPSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents RANKINGToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VIEWToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SECTIONSAVERAGEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EXAMSAVERAGEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents STUDENTEXAMSAVERAGEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EXAMGRADESToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TOPRANKINGSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PROGRESSCARDALLEXAMSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnalysisAndReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CHANGEADMINNOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CLASSSTRENGTHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents STUDENTWISESUBJECTPERFORMANCEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebToolStripDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ProfileHeadingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarksHeadingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProfilesExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProfilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProfilesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarksToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClassesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExamsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProfilesToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarksToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeesToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeesToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeesToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TodayAbsentsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SMSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TEMPLATESToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MOBILECOMPORTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YEARENDPROCESSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PROMOTIONToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WITHDRAWALToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents COURSECOMPLETEDSTUDENTSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents REPORTSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ADMISSIONSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CLASSWISESTRENGTHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeesToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents SMSSENTLISTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
