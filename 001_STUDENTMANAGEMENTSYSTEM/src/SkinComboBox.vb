''' <summary>
''' A ComboBox with a back colour of its own and one while it has the focus. The gradient
''' settings are kept as set; the box is painted in the plain colours.
''' </summary>
Public Class SkinComboBox
    Inherits ComboBox

    Private m_BackColors As Color = SystemColors.Window
    Private m_FocusBackColor As Color = SystemColors.Window

    Public Property Gradient As Boolean
    Public Property BackColorGradient1 As Color
    Public Property BackColorGradient2 As Color
    Public Property FocusGradient As Boolean
    Public Property FocusBackColorGradient1 As Color
    Public Property FocusBackColorGradient2 As Color

    ''' <summary>The back colour while the box does not have the focus.</summary>
    Public Property BackColors() As Color
        Get
            Return m_BackColors
        End Get
        Set(ByVal value As Color)
            m_BackColors = value
            If Not Me.Focused Then Me.BackColor = value
        End Set
    End Property

    ''' <summary>The back colour while the box has the focus.</summary>
    Public Property FocusBackColor() As Color
        Get
            Return m_FocusBackColor
        End Get
        Set(ByVal value As Color)
            m_FocusBackColor = value
            If Me.Focused Then Me.BackColor = value
        End Set
    End Property

    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        Me.BackColor = m_FocusBackColor
        MyBase.OnEnter(e)
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        Me.BackColor = m_BackColors
        MyBase.OnLeave(e)
    End Sub
End Class
