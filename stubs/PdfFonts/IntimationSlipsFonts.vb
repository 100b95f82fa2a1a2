' Stands in for the Windows font access of PDFsharp's GDI build (see PdfFontFiles.vb) for the fee
' intimation slips: their PDF takes its fonts from the same files. Compiled into part 001 only when
' not on Windows.
Partial Public Class IntimationSlips_PDFClass
    Shared Sub New()
        PdfFontFiles.Use()
    End Sub
End Class
