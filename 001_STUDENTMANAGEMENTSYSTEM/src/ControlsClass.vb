''' <summary>Routines for a screen's controls.</summary>
Public Class ControlsClass

    ''' <summary>
    ''' Empties the text boxes, combo boxes and picture boxes inside c, through tab pages and group
    ''' boxes: text boxes are blanked, combos lose their selection (their items stay), pictures are cleared.
    ''' </summary>
    Public Shared Sub ClearControls(ByVal c As Control)
        For Each child As Control In c.Controls
            If TypeOf child Is TextBox Then
                child.Text = ""
            ElseIf TypeOf child Is ComboBox Then
                CType(child, ComboBox).SelectedIndex = -1
            ElseIf TypeOf child Is PictureBox Then
                CType(child, PictureBox).Image = Nothing
            Else
                ClearControls(child)
            End If
        Next
    End Sub
End Class
