''' <summary>
''' Explicit values 0 to 2 make Subject the default zero value.
''' </summary>
Public Enum Saving
    Subject = 0
    Clas = 1
    Student = 2
End Enum
