''' <summary>
''' Numbering starts at 1, so the default zero matches no member.
''' </summary>
Public Enum RecordType
    Add = 1
    Modify = 2
    Delete = 3
End Enum
