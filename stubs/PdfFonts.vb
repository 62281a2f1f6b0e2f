' Shared by the report and text stand-ins: finds TrueType files for PDFsharp where there is no
' Windows font API (Mono on Linux).
Imports System.IO
Imports PdfSharp.Fonts

Friend Class PdfFontResolver
    Implements IFontResolver

    Private Shared _files As Dictionary(Of String, String)

    Friend Shared Sub Install()
        If Environment.OSVersion.Platform <> PlatformID.Unix OrElse GlobalFontSettings.FontResolver IsNot Nothing Then Return
        Try
            GlobalFontSettings.FontResolver = New PdfFontResolver
        Catch ex As InvalidOperationException
        End Try
    End Sub

    Private Shared Function FindFile(name As String) As String
        If _files Is Nothing Then
            Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each fd As String In {"/usr/share/fonts", "/usr/local/share/fonts", Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), ".fonts")}
                If Not Directory.Exists(fd) Then Continue For
                For Each f In Directory.GetFiles(fd, "*.ttf", SearchOption.AllDirectories)
                    If Not d.ContainsKey(Path.GetFileName(f)) Then d(Path.GetFileName(f)) = f
                Next
            Next
            _files = d
        End If
        Dim p As String = Nothing
        If name Is Nothing Then Return _files.Values.FirstOrDefault()
        Return If(_files.TryGetValue(name, p), p, Nothing)
    End Function

    Public Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
        Dim f = familyName.ToLowerInvariant()
        Dim fam = If(f.Contains("courier") OrElse f.Contains("mono"), "LiberationMono", If(f.Contains("times") OrElse f.Contains("georgia") OrElse (f.Contains("serif") AndAlso Not f.Contains("sans")), "LiberationSerif", "LiberationSans"))
        Dim p = FindFile(fam & "-" & If(isBold AndAlso isItalic, "BoldItalic", If(isBold, "Bold", If(isItalic, "Italic", "Regular"))) & ".ttf")
        If p IsNot Nothing Then Return New FontResolverInfo(p)
        p = FindFile("DejaVuSans" & If(isBold AndAlso isItalic, "-BoldOblique", If(isBold, "-Bold", If(isItalic, "-Oblique", ""))) & ".ttf")
        If p IsNot Nothing Then Return New FontResolverInfo(p)
        ' As a last resort, use the regular face and pass isBold and isItalic, so PDFsharp
        ' simulates the style; Nothing comes back when no .ttf file was found at all.
        p = If(FindFile(fam & "-Regular.ttf"), If(FindFile("DejaVuSans.ttf"), FindFile(Nothing)))
        If p Is Nothing Then Return Nothing
        Return New FontResolverInfo(p, isBold, isItalic)
    End Function

    Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
        ' faceName is a full file path, because every FontResolverInfo above is built from a path
        ' that FindFile returned.
        Return File.ReadAllBytes(faceName)
    End Function
End Class
