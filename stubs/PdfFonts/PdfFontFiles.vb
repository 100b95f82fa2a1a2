' Stands in for the Windows font access (gdi32 GetDC/GetFontData) that PDFsharp's GDI build uses to
' read a font's bytes, which Mono lacks: serves every family from Debian's DejaVu Sans files
' (package fonts-dejavu-core). Compiled into part 001 only when not on Windows.
Imports PdfSharp.Fonts

Public Class PdfFontFiles
    Implements IFontResolver

    ''' <summary>Makes PDFsharp take its fonts from these files, unless a resolver is already set.</summary>
    Public Shared Sub Use()
        If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New PdfFontFiles()
    End Sub

    Public Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
        Return New FontResolverInfo(If(isBold, "DejaVuSans-Bold", "DejaVuSans"))
    End Function

    Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
        Return System.IO.File.ReadAllBytes("/usr/share/fonts/truetype/dejavu/" & faceName & ".ttf")
    End Function
End Class

Partial Public Class PDFReportClass
    Shared Sub New()
        PdfFontFiles.Use()
    End Sub
End Class
