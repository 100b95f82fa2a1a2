''' <summary>Screens that the program only creates and shows; nothing in it says what they hold.</summary>
Public Class AbsentsBetweenForm
    Inherits System.Windows.Forms.Form
End Class

Public Class AbsentsSMSSentListForm
    Inherits System.Windows.Forms.Form
End Class

Public Class AbsentsSummaryForm
    Inherits System.Windows.Forms.Form
End Class

Public Class AdminNoChangeForm
    Inherits System.Windows.Forms.Form
End Class

Public Class AdmissionReportsForm
    Inherits System.Windows.Forms.Form
End Class

Public Class AttendanceAverageForm
    Inherits System.Windows.Forms.Form
End Class

Public Class AttendanceBetweenForm
    Inherits System.Windows.Forms.Form
End Class

Public Class AttendanceByAcademicYearForm
    Inherits System.Windows.Forms.Form
End Class

Public Class AttendanceByClassForm
    Inherits System.Windows.Forms.Form
End Class

Public Class AttendanceByStudentForm
    Inherits System.Windows.Forms.Form
End Class

Public Class ClassFeeConcessionMasterForm
    Inherits System.Windows.Forms.Form
End Class

Public Class ClassWiseStrengthForm
    Inherits System.Windows.Forms.Form
End Class

Public Class ClassWiseStudentDuesForm
    Inherits System.Windows.Forms.Form
End Class

Public Class ComPortSettingsForm
    Inherits System.Windows.Forms.Form
End Class

Public Class ConsolidatedFeeForm
    Inherits System.Windows.Forms.Form
End Class

Public Class ContraForm
    Inherits System.Windows.Forms.Form
End Class

Public Class DayBookForm
    Inherits System.Windows.Forms.Form
End Class

Public Class EmployeeAttendanceByIdForm
    Inherits System.Windows.Forms.Form
End Class

Public Class EmployeeAttendanceForm
    Inherits System.Windows.Forms.Form
End Class

Public Class EmployeeAttendanceReportForm
    Inherits System.Windows.Forms.Form
End Class

Public Class EmployeeEntryForm
    Inherits System.Windows.Forms.Form
End Class

Public Class EmployeeHolidaysForm
    Inherits System.Windows.Forms.Form
End Class

Public Class EmployeeSalaryForm
    Inherits System.Windows.Forms.Form
End Class

Public Class FeeDailyTransForm
    Inherits System.Windows.Forms.Form
End Class

Public Class frmAdmissionRegView
    Inherits System.Windows.Forms.Form
End Class

Public Class frmAttendance
    Inherits System.Windows.Forms.Form
End Class

Public Class frmAttendanceView
    Inherits System.Windows.Forms.Form
End Class

Public Class frmBirthdaylist
    Inherits System.Windows.Forms.Form
End Class

Public Class frmCC
    Inherits System.Windows.Forms.Form
End Class

Public Class frmClassFeeMasterNew
    Inherits System.Windows.Forms.Form
End Class

Public Class frmFeeConcessionStudents
    Inherits System.Windows.Forms.Form
End Class

Public Class frmFeeDueSlip
    Inherits System.Windows.Forms.Form
End Class

Public Class frmFeeMaster
    Inherits System.Windows.Forms.Form
End Class

Public Class frmFeeReport
    Inherits System.Windows.Forms.Form
End Class

Public Class frmFeeTrans
    Inherits System.Windows.Forms.Form
End Class

Public Class frmFeeTransportView
    Inherits System.Windows.Forms.Form
End Class

Public Class frmFind
    Inherits System.Windows.Forms.Form
End Class

Public Class frmProgressView
    Inherits System.Windows.Forms.Form
End Class

Public Class frmPromotion
    Inherits System.Windows.Forms.Form
End Class

Public Class frmRankingView
    Inherits System.Windows.Forms.Form
End Class

Public Class frmStufeeTransView
    Inherits System.Windows.Forms.Form
End Class

Public Class frmTransportFeeSettings
    Inherits System.Windows.Forms.Form
End Class

Public Class frmUsers
    Inherits System.Windows.Forms.Form
End Class

Public Class frmWithDrawal
    Inherits System.Windows.Forms.Form
End Class

Public Class HeadsForm
    Inherits System.Windows.Forms.Form
End Class

Public Class ItemGroupsForm
    Inherits System.Windows.Forms.Form
End Class

Public Class ItemMasterForm
    Inherits System.Windows.Forms.Form
End Class

Public Class JVForm
    Inherits System.Windows.Forms.Form
End Class

Public Class LedgerForm
    Inherits System.Windows.Forms.Form
End Class

Public Class MarksEntryForm
    Inherits System.Windows.Forms.Form
End Class

Public Class MarksEntryViewForm
    Inherits System.Windows.Forms.Form
End Class

Public Class MarksExamAverageForm
    Inherits System.Windows.Forms.Form
End Class

Public Class MarksExamStudentAverageForm
    Inherits System.Windows.Forms.Form
End Class

Public Class MarksExamStudentCardsFailForm
    Inherits System.Windows.Forms.Form
End Class

Public Class MarksExamStudentCardsForm
    Inherits System.Windows.Forms.Form
End Class

Public Class MarksGradesForm
    Inherits System.Windows.Forms.Form
End Class

Public Class MarksRankingForm
    Inherits System.Windows.Forms.Form
End Class

Public Class MarksSubjectAverageForm
    Inherits System.Windows.Forms.Form
End Class

Public Class MarksTopRankingForm
    Inherits System.Windows.Forms.Form
End Class

Public Class MobileSMSSettingsForm
    Inherits System.Windows.Forms.Form
End Class

Public Class OverHeadsForm
    Inherits System.Windows.Forms.Form
End Class

Public Class PaymentForm
    Inherits System.Windows.Forms.Form
End Class

Public Class PointMasterForm
    Inherits System.Windows.Forms.Form
End Class

Public Class PurchaseForm
    Inherits System.Windows.Forms.Form
End Class

Public Class PurchaseReportsForm
    Inherits System.Windows.Forms.Form
End Class

Public Class ReceiptForm
    Inherits System.Windows.Forms.Form
End Class

Public Class RestoreForm
    Inherits System.Windows.Forms.Form
End Class

Public Class RouteMasterForm
    Inherits System.Windows.Forms.Form
End Class

Public Class StockReportForm
    Inherits System.Windows.Forms.Form
End Class

Public Class StoresForm
    Inherits System.Windows.Forms.Form
End Class

Public Class StoresReportForm
    Inherits System.Windows.Forms.Form
End Class

Public Class Study
    Inherits System.Windows.Forms.Form
End Class

Public Class SubHeadsForm
    Inherits System.Windows.Forms.Form
End Class

Public Class SubjectPerformanceReportForm
    Inherits System.Windows.Forms.Form
End Class

Public Class SupplierMasterForm
    Inherits System.Windows.Forms.Form
End Class

Public Class TC
    Inherits System.Windows.Forms.Form
End Class

Public Class TodayAbsentsForm
    Inherits System.Windows.Forms.Form
End Class

Public Class UnitsForm
    Inherits System.Windows.Forms.Form
End Class
