''' <summary>
''' The base Form class of MainForm: a plain Form.
''' </summary>
Public Class SkinForm
    Inherits Form
End Class
