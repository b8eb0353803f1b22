Imports System.IO
Imports PdfSharp.Fonts

'=============================================================================================
'//  Fuentes de PDFsharp donde el sistema no tiene las que piden los reportes (Arial en      ====
'//  Linux): PDFsharp lo llama solo cuando su propio buscador no encuentra la fuente, y se    ====
'//  toma la TrueType instalada que mejor se parece (sans, negrita, cursiva)                  ====
'=============================================================================================
Public Class ResolvedorFuentesPdf
    Implements IFontResolver

    Private Shared ReadOnly Carpetas() As String = {"/usr/share/fonts", "/usr/local/share/fonts",
        Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".fonts")}
    Private Shared ReadOnly Preferidas() As String = {"arial", "liberationsans", "dejavusans", "freesans", "notosans"}

    '// Se registra una sola vez, como respaldo del buscador de fuentes de PDFsharp
    Public Shared Sub Registrar()
        If GlobalFontSettings.FallbackFontResolver Is Nothing Then GlobalFontSettings.FallbackFontResolver = New ResolvedorFuentesPdf()
    End Sub

    Public Function ResolveTypeface(familyName As String, bold As Boolean, italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
        Dim Archivos = Carpetas.Where(Function(c) Directory.Exists(c)).
            SelectMany(Function(c) Directory.GetFiles(c, "*.ttf", SearchOption.AllDirectories)).ToList()
        Dim Nombre = Function(f As String) Path.GetFileNameWithoutExtension(f).ToLowerInvariant().Replace("-", "").Replace("_", "")
        Dim Estilo As String = If(bold, "bold", "") & If(italic, "italic", "")
        Dim Candidatos = {familyName.ToLowerInvariant().Replace(" ", "")}.Concat(Preferidas)
        For Each Familia In Candidatos
            Dim DeFamilia = Archivos.Where(Function(f) Nombre(f).StartsWith(Familia) AndAlso Not Nombre(f).Contains("mono") AndAlso Not Nombre(f).Contains("condensed")).ToList()
            If DeFamilia.Count = 0 Then Continue For
            ' Regular: el nombre sin estilo o "regular"/"book"; con estilo: el que lo trae (oblique = italic)
            Dim Exacto = DeFamilia.FirstOrDefault(Function(f) Nombre(f).Substring(Familia.Length).Replace("regular", "").Replace("book", "").Replace("oblique", "italic") = Estilo)
            If Exacto IsNot Nothing Then Return New FontResolverInfo(Exacto)
            Dim Base = DeFamilia.OrderBy(Function(f) Nombre(f).Length).First()
            Return New FontResolverInfo(Base, bold, italic)
        Next
        ' Sin ninguna de esas familias, la primera TrueType instalada
        If Archivos.Count > 0 Then Return New FontResolverInfo(Archivos.OrderBy(Function(f) f).First(), bold, italic)
        Return Nothing
    End Function

    Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
        Return File.ReadAllBytes(faceName)
    End Function

End Class
