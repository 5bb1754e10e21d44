Public Module Utilidades
    ''' <summary>The image held as base64 text, as the "Logo" setting keeps it.</summary>
    Public Function Base64ToImage(texto As String) As Image
        Return Image.FromStream(New MemoryStream(Convert.FromBase64String(texto)))
    End Function
End Module
