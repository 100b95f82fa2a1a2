Namespace NumericControl

    ''' <summary>
    ''' A TextBox that takes only digits, and one decimal point when AllowDecimal is True.
    ''' Control keys such as Backspace pass.
    ''' </summary>
    Public Class NumericTextBox
        Inherits TextBox

        Private m_AllowDecimal As Boolean = True

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            MyBase.New()
            container.Add(Me)
        End Sub

        Public Property AllowDecimal() As Boolean
            Get
                Return m_AllowDecimal
            End Get
            Set(ByVal value As Boolean)
                m_AllowDecimal = value
            End Set
        End Property

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) Then
            ElseIf e.KeyChar = "."c AndAlso m_AllowDecimal AndAlso Not Me.Text.Contains(".") Then
            Else
                e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub
    End Class
End Namespace
