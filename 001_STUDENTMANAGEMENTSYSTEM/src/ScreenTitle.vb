''' <summary>
''' The title line at the top of a screen: a Label that the designer creates with the form's
''' components container, which disposes it with the form.
''' </summary>
Public Class ScreenTitle
    Inherits Label

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyBase.New()
        container.Add(Me)
    End Sub
End Class
