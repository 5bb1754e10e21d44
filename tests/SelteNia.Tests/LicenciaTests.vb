''' <summary>The licence service (its refusing stand-in) and the dates kept in the settings.</summary>
Public Class LicenciaTests
    <Fact>
    Sub UnaCopiaRechazadaDejaLasFechasComoEstaban()
        SaveSetting("Garrarix_Vysor", "Counts", "FechaActivacionWEB", "fecha-de-activacion-guardada")
        SaveSetting("Garrarix_Vysor", "Counts", "FechaVencimientoWEB", "fecha-de-vencimiento-guardada")
        LeerArchivoConfiguracionBD()
        BuscarDatosSaint()
        UrlWeb = BuscarUrlConex()
        Assert.StartsWith("http://127.0.0.1:", UrlWeb)
        VerificarSerial()
        Assert.Equal("fecha-de-activacion-guardada", GetSetting("Garrarix_Vysor", "Counts", "FechaActivacionWEB", ""))
        Assert.Equal("fecha-de-vencimiento-guardada", GetSetting("Garrarix_Vysor", "Counts", "FechaVencimientoWEB", ""))
    End Sub

    <Fact>
    Sub UnaFechaCifradaDosVecesSeLeeDeVuelta()
        ' As frmPos_Load saves and reads it.
        Dim ObjstringEncryp As New Simple3Des("YOUR_ENCRYPTION_KEY")
        Dim guardada As String = ObjstringEncryp.EncryptData(ObjstringEncryp.EncryptData("2026-12-16"))
        Assert.True(guardada.Length > 10)
        ' One decryption only peels the outer layer and leaves the inner cipher text.
        Assert.NotEqual("2026-12-16", ObjstringEncryp.DecryptData(guardada))
        Assert.Equal("2026-12-16", ObjstringEncryp.DecryptData(ObjstringEncryp.DecryptData(guardada)))
    End Sub
End Class
