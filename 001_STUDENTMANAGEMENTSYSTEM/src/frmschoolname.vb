' Declares the designer-managed half of a Windows Forms window: its text boxes, labels, buttons,
' tab pages, list views with column headers, context menus, data grid columns, a date picker and
' numeric text boxes, plus data fields for DataSets, DataTables, an OleDb adapter and integer
' keys. Every control is a Friend WithEvents field, so any handler in the class declared with a
' Handles clause attaches to whatever object that field currently holds. The constructor calls
' InitializeComponent before anything else, and Dispose releases the components container before
' handing over to the base Form.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports SMS.Forms
Imports SMS.Data
Imports SMS.IT
Imports SMS.Network
Imports System.IO.Path
Imports System.Management
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmschoolname
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Being WithEvents, assigning a different TextBox to one of these fields unhooks Handles-bound
    ''' handlers from the old object and hooks them to the new one; assigning Nothing leaves the
    ''' handlers attached to nothing.
    ''' </summary>
    Friend WithEvents txtSCHOOL As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtadd As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtadd1 As System.Windows.Forms.TextBox
    Friend WithEvents txtplace As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtphone As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' The buttons follow the same WithEvents rule as the text boxes, so a click handler bound
    ''' through a Handles clause only fires for the Button object the field holds at the time of the
    ''' click.
    ''' </summary>
    Friend WithEvents ButSave As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents cmbyear As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbmedium As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ButSubject As System.Windows.Forms.Button
    Friend WithEvents txtsubject As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents txtgrp As System.Windows.Forms.TextBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Each ContextMenuStrip is declared next to a single ToolStripMenuItem field, and every one of
    ''' those menu items is also WithEvents, so their click handlers bind the same way the buttons'
    ''' handlers do.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents txtsec As System.Windows.Forms.TextBox
    Friend WithEvents txtyear As System.Windows.Forms.TextBox
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView5 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView6 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtmedium As System.Windows.Forms.TextBox
    Friend WithEvents ListView7 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip5 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip6 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Unlike the other txt-prefixed fields, txtacdyr is a ComboBox, so code reading it works with
    ''' combo box members such as its items and selection rather than plain TextBox members.
    ''' </summary>
    Friend WithEvents txtacdyr As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ShortNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveAsClassesListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' These grid columns are Friend fields on the form, so their names share the form's member
    ''' scope with the controls; id is the ExamNames id column on the exam grid, and id1 the subject
    ''' id column on the subjects grid.
    ''' </summary>
    Friend WithEvents cls_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents subject As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ShortName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PassMarks As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MaxMarks As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents orderNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IncInPer As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents nopweek As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents priority As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' MaxMarksTextBox and OrderNoTextBox use the NumericControl.NumericTextBox type instead of the
    ''' standard TextBox, so anything reading or setting them relies on the members that type
    ''' exposes.
    ''' </summary>
    Friend WithEvents MaxMarksTextBox As NumericControl.NumericTextBox
    Friend WithEvents SaveAsClasses2ListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CopyToLabel As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ShortName1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents examName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MaxMarks1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents orderNo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EditBut As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents OrderNoTextBox As NumericControl.NumericTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents WebsiteTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button

    ''' <summary>
    ''' As a Public Boolean this starts as False, and since it is public, code outside the form can
    ''' set it after construction, before the form is shown.
    ''' </summary>
    Public m_FirstLogin As Boolean
    Private myMarksGrades As DataSet
    Private myAdapter As OleDbDataAdapter
    ''' <summary>
    ''' Both integer keys, pk_et_id and ExamPKId, start at 0 until the class assigns them, so any
    ''' lookup using them before assignment searches for key 0.
    ''' </summary>
    Private pk_et_id As Integer
    Private myGrades As DataTable
    Private ExamPKId As Integer
    Private mySubjects As DataTable

    ''' <summary>
    ''' These three DataSets are created along with the form, so they are not Nothing at
    ''' construction, whereas myMarksGrades, myAdapter, myGrades and mySubjects stay Nothing until
    ''' something assigns them.
    ''' </summary>
    Private myCls As New DataSet
    Private mySec As New DataSet
    Private mySubjectLists As New DataSet

    ''' <summary>
    ''' Every control field is Nothing until InitializeComponent runs, so this call has to stay
    ''' first; any member reading a control before it would raise a NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The AndAlso short-circuit skips the container when it was never created, and the
        ' disposing flag keeps this branch to explicit Dispose calls, so the finalizer path never
        ' touches other managed objects.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths because the Form itself still has to release its window
        ' handle and its child controls even when the components container is Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class
