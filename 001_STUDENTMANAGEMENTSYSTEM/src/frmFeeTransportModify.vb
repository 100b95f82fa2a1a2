''' <summary>
''' Changes the route, stop, amount and status of one month's transport fee; returns OK when saved.
''' </summary>
Public Class frmFeeTransportModify
    ' Set by the caller before ShowDialog.
    Public myTransId As Integer
    Public myMonth As String
    Public myStatus As String
    Public myRouteId As Integer
    Public myPointId As Integer
    Public myAdminNo As String
    Public myAmount As Double

    Private Sub frmFeeTransportModify_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim aStudentName As String = "", aClass As String = ""
        ' The name is looked up by internal number: Val("1045") gives 1045, and text that does not
        ' start with digits gives 0; when no student has that number the name stays blank.
        StudentAdminClass.GetStudentNameByAdminNo(CInt(Val(myAdminNo)), aStudentName, aClass)
        AdminNoTextBox.Text = myAdminNo
        StudentNameTextBox.Text = aStudentName
        MonthTextBox.Text = myMonth
        RouteComboBox.DataSource = RouteMasterClass.GetRouteList
        RouteComboBox.DisplayMember = "routeName"
        RouteComboBox.ValueMember = "ID"
        ' The route is selected before FillPoints, because the stop list is loaded for the
        ' selected route; only then can the stored stop be found.
        SelectId(RouteComboBox, myRouteId)
        FillPoints()
        SelectId(PointComboBox, myPointId)
        ' The stored amount is shown as it is; only a stop the user picks replaces it with that
        ' stop's charge.
        AmountTextBox.Text = CStr(myAmount)
        StatusComboBox.Text = myStatus
    End Sub

    ' Selects the item whose ID is id (by number, whatever the key column's integer type).
    Private Shared Sub SelectId(ByVal combo As ComboBox, ByVal id As Integer)
        For i As Integer = 0 To combo.Items.Count - 1
            ' There is no exit on a match: with duplicate IDs the last one is selected, and with
            ' none the selection stays where binding left it.
            If CInt(CType(combo.Items(i), DataRowView)("ID")) = id Then combo.SelectedIndex = i
        Next
    End Sub

    Private Sub FillPoints()
        PointComboBox.DataSource = PointMasterClass.GetPointsList(Convert.ToInt32(RouteComboBox.SelectedValue))
        PointComboBox.DisplayMember = "pointName"
        PointComboBox.ValueMember = "ID"
    End Sub

    Private Sub RouteComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles RouteComboBox.SelectionChangeCommitted
        FillPoints()
        ' Reusing the stop handler sets the amount to the new route's first stop charge, or keeps
        ' the old amount when the route has no stops.
        PointComboBox_SelectionChangeCommitted(Nothing, Nothing)
    End Sub

    ' A new stop brings its own charge.
    Private Sub PointComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles PointComboBox.SelectionChangeCommitted
        If PointComboBox.SelectedIndex < 0 Then Exit Sub
        AmountTextBox.Text = CStr(PointMasterClass.GetPointAmountById(Convert.ToInt32(PointComboBox.SelectedValue)))
    End Sub

    Private Sub ModifyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModifyButton.Click
        If PointComboBox.SelectedIndex < 0 Then
            MessageBox.Show("Point is required")
            Exit Sub
        End If
        Dim p As New Transport_FeeClass_Properties
        p.ID = myTransId
        p.route = Convert.ToInt32(RouteComboBox.SelectedValue)
        p.point = Convert.ToInt32(PointComboBox.SelectedValue)
        p.status = StatusComboBox.Text
        ' Val reads the leading number: "250.50 Rs" gives 250.5, and blank text gives 0.
        p.amount = Val(AmountTextBox.Text)
        ' When no row changes, such as when no row has myTransId, the dialog stays open, so the
        ' caller sees OK only after a saved change.
        If Transport_FeeClass.Modify_SingleRecord(p) > 0 Then
            DialogResult = System.Windows.Forms.DialogResult.OK
            Close()
        End If
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Close()
    End Sub
End Class
