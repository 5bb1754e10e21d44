''' <summary>
''' Asks the licence web service about this copy and keeps its dates in the settings.
''' </summary>
Public Module Licencia
    ''' <summary>
    ''' Sends CodUsuarioWEB and LicSaint to the service at UrlWeb. When it accepts, the activation
    ''' and expiry dates are saved encrypted twice, as frmPos_Load reads them. When it refuses or
    ''' can't be reached, the settings stay as they were.
    ''' </summary>
    Public Sub VerificarSerial()
        Try
            Dim respuesta As JObject
            Using cliente As New WebClient With {.Encoding = Encoding.UTF8}
                respuesta = JObject.Parse(cliente.DownloadString(UrlWeb & "?CodUsuario=" & Uri.EscapeDataString(CodUsuarioWEB) & "&Serial=" & Uri.EscapeDataString(LicSaint)))
            End Using
            If respuesta.Value(Of Boolean)("Activo") Then
                Dim ObjstringEncryp As New Simple3Des("YOUR_ENCRYPTION_KEY")
                SaveSetting("Garrarix_Vysor", "Counts", "FechaActivacionWEB", ObjstringEncryp.EncryptData(ObjstringEncryp.EncryptData(respuesta.Value(Of String)("FechaActivacion"))))
                SaveSetting("Garrarix_Vysor", "Counts", "FechaVencimientoWEB", ObjstringEncryp.EncryptData(ObjstringEncryp.EncryptData(respuesta.Value(Of String)("FechaVencimiento"))))
            End If
        Catch ex As Exception
            ' No answer, or one that can't be read: the stored dates stay as they were.
        End Try
    End Sub

    ''' <summary>This machine's date today.</summary>
    Public Function BuscarFechaLocal() As Date
        Return Date.Today
    End Function
End Module
