' Loads the point-of-sale screen's startup state and runs a one-second-style clock display.
' frmPos_Load reads the database configuration and the stored user code, then tests the connection
' and, only if it answers, looks up the web service URL and checks the serial. It then rebuilds
' the activation, expiry and current dates from double-encrypted registry values, applies display
' switches from the registry, and counts the days left before expiry, which decides whether
' product codes can be entered. Timer1_Tick keeps the date and time labels current.
Partial Public Class frmPos
    Inherits System.Windows.Forms.Form

    Private Sub frmPos_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        LeerArchivoConfiguracionBD()
        BuscarDatosSaint()
        ' The user code is read before the connection test, but its emptiness is only acted on
        ' after the date values have been rewritten.
        CodUsuarioWEB = GetSetting("Garrarix_Vysor", "Counts", "CodUsuarioWEB", "")
        'se crea para buscar la URL de conexión
        ' If the database test fails, UrlWeb is not looked up and the serial is not checked, but
        ' loading goes on.
        If BaseDatos.ProbarConexion(CadenaConex) = False Then
            MessageBox.Show("Problemas de Comunicación con la BD. Verifique.",
                            "Informe de Sistemas", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            'busca la URL donde está instalado el Web Service
            UrlWeb = BuscarUrlConex()
            'buscar datos del usuario
            VerificarSerial()
        End If

        ' One instance serves both directions. Each stored date is encrypted twice, so reading it
        ' back takes two decryptions.
        Dim ObjstringEncryp As New Simple3Des("YOUR_ENCRYPTION_KEY")

        ' Today's date is stored in yyyy-MM-dd form, which is exactly 10 characters. The same
        ' value is read back on the next lines.
        FechaDiaWEB = Format(BuscarFechaLocal(), "yyyy-MM-dd")

        SaveSetting("Garrarix_Vysor", "Counts", "FechaDiaWEB", ObjstringEncryp.EncryptData(ObjstringEncryp.EncryptData(FechaDiaWEB)))

        'busca valores del registro
        FechaActivacionWEB2 = GetSetting("Garrarix_Vysor", "Counts", "FechaActivacionWEB", "")
        FechaVencimientoWEB2 = GetSetting("Garrarix_Vysor", "Counts", "FechaVencimientoWEB", "")
        FechaDiaWEB2 = GetSetting("Garrarix_Vysor", "Counts", "FechaDiaWEB", "")
        CanalInstalador = GetSetting("Garrarix_Vysor", "Counts", "Canal", "")

        ' A stored value longer than 10 characters is treated as already encrypted. One of 10 or
        ' fewer, including a missing value read as empty, is taken as plain text: it is encrypted,
        ' saved, and read and decrypted again.
        If FechaDiaWEB2.Length > 10 Then
            FechaDiaWEB = ObjstringEncryp.DecryptData(ObjstringEncryp.DecryptData(FechaDiaWEB2))
        Else
            'si está desencriptado, está mala, lo actualiza y busca los valores de nuevo
            SaveSetting("Garrarix_Vysor", "Counts", "FechaDiaWEB", ObjstringEncryp.EncryptData(ObjstringEncryp.EncryptData(FechaDiaWEB2)))
            FechaDiaWEB = ObjstringEncryp.DecryptData(ObjstringEncryp.DecryptData(GetSetting("Garrarix_Vysor", "Counts", "FechaDiaWEB", "")))
        End If

        If FechaActivacionWEB2.Length > 10 Then
            FechaActivacionWEB = ObjstringEncryp.DecryptData(ObjstringEncryp.DecryptData(FechaActivacionWEB2))
        Else
            'si está desencriptado, está mala, lo actualiza y busca los valores de nuevo
            SaveSetting("Garrarix_Vysor", "Counts", "FechaActivacionWEB", ObjstringEncryp.EncryptData(ObjstringEncryp.EncryptData(FechaActivacionWEB2)))
            FechaActivacionWEB = ObjstringEncryp.DecryptData(ObjstringEncryp.DecryptData(GetSetting("Garrarix_Vysor", "Counts", "FechaActivacionWEB", "")))
        End If

        If FechaVencimientoWEB2.Length > 10 Then
            FechaVencimientoWEB = ObjstringEncryp.DecryptData(ObjstringEncryp.DecryptData(FechaVencimientoWEB2))
        Else
            'si está desencriptado, está mala, lo actualiza y busca los valores de nuevo
            SaveSetting("Garrarix_Vysor", "Counts", "FechaVencimientoWEB", ObjstringEncryp.EncryptData(ObjstringEncryp.EncryptData(FechaVencimientoWEB2)))
            FechaVencimientoWEB = ObjstringEncryp.DecryptData(ObjstringEncryp.DecryptData(GetSetting("Garrarix_Vysor", "Counts", "FechaVencimientoWEB", "")))
        End If

        ' End stops the whole application at once. None of the remaining load code runs.
        If CodUsuarioWEB = "" Then
            MessageBox.Show("No puede copiar el software, contactenos para activar.",
                            "SAINT", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
        'para saber si existe la configuracion del país y moneda
        If GetSetting("Garrarix_Vysor", "Counts", "Pais", "") = "" Then
            PAIS = "Venezuela"
            MONEDA = "Bs."
        Else
            PAIS = GetSetting("Garrarix_Vysor", "Counts", "Pais", "")
            MONEDA = GetSetting("Garrarix_Vysor", "Counts", "Moneda", "")
        End If

        ' For each Ver setting, only the exact text "1" shows the label and its caption. Any other
        ' value, or no value, hides both.
        Dim _valor As String
        _valor = GetSetting("Garrarix_Vysor", "Counts", "VerExistencia", "")
        If _valor = "1" Then
            lblEtiquetaExistencia.Visible = True
            lblExistencia.Visible = True
        Else
            lblEtiquetaExistencia.Visible = False
            lblExistencia.Visible = False
        End If
        _valor = GetSetting("Garrarix_Vysor", "Counts", "VerMarca", "")
        If _valor = "1" Then
            lblEtiquetaMarca.Visible = True
            lblMarca.Visible = True
        Else
            lblEtiquetaMarca.Visible = False
            lblMarca.Visible = False
        End If
        _valor = GetSetting("Garrarix_Vysor", "Counts", "VerUnidad", "")
        If _valor = "1" Then
            lblEtiquetaUnidad.Visible = True
            lblUnidad.Visible = True
        Else
            lblEtiquetaUnidad.Visible = False
            lblUnidad.Visible = False
        End If
        _valor = GetSetting("Garrarix_Vysor", "Counts", "VerBaseImponible", "")
        If _valor = "1" Then
            lblEtiquetaPvp.Visible = True
            lblPvp.Visible = True
        Else
            lblEtiquetaPvp.Visible = False
            lblPvp.Visible = False
        End If
        _valor = GetSetting("Garrarix_Vysor", "Counts", "VerImpuesto", "")
        If _valor = "1" Then
            lblEtiquetaIva.Visible = True
            lblIva.Visible = True
        Else
            lblEtiquetaIva.Visible = False
            lblIva.Visible = False
        End If
        _valor = GetSetting("Garrarix_Vysor", "Counts", "VerTotalDivisas", "")
        If _valor = "1" Then
            lblEtiquetaTotalUsd.Visible = True
            lblTotalUsd.Visible = True
        Else
            lblEtiquetaTotalUsd.Visible = False
            lblTotalUsd.Visible = False
        End If
        ' The factor switch covers four controls, including the pbBcv picture, not just a label
        ' pair.
        _valor = GetSetting("Garrarix_Vysor", "Counts", "VerFactor", "")
        If _valor = "1" Then
            pbBcv.Visible = True
            lblBcv.Visible = True
            lblEtiquetaFactor.Visible = True
            lblFactor.Visible = True
        Else
            pbBcv.Visible = False
            lblBcv.Visible = False
            lblEtiquetaFactor.Visible = False
            lblFactor.Visible = False
        End If

        ' The Offline flag is kept as the text "1" or "0". Only the off-line case enables Timer5.
        _valor = GetSetting("Garrarix_Vysor", "Counts", "Offline", "")
        If _valor = "1" Then
            Timer5.Enabled = True
            Offline = "1"
            lblestatus.Text = "Off-line"
            lblestatus.ForeColor = Color.Orange
        Else
            Offline = "0"
            Timer5.Enabled = False
            lblestatus.Text = "On-line"
            lblestatus.ForeColor = Color.Lime
        End If

        'verificar si debe ver los datos del Canal
        _valor = GetSetting("Garrarix_Vysor", "Counts", "verDatosCanal", "")
        If _valor = "1" Then
            verDatosCanal = "1"
        Else
            verDatosCanal = "0"
        End If

        ' The setting is in seconds and is turned into milliseconds for Timer2, so "3" gives 3000.
        ' A missing value gives 5000. A non-numeric value makes CInt throw.
        _valor = GetSetting("Garrarix_Vysor", "Counts", "Timer", "")
        If _valor = "" Then
            varTimer = 5000
        Else
            varTimer = CInt(GetSetting("Garrarix_Vysor", "Counts", "Timer", "")) * 1000
        End If
        _valor = GetSetting("Garrarix_Vysor", "Counts", "EtiquetaTotal", "")
        If _valor = "" Then
            varEtiquetaTotal = "Total a Pagar Bs."
        Else
            varEtiquetaTotal = GetSetting("Garrarix_Vysor", "Counts", "EtiquetaTotal", "")
        End If
        _valor = GetSetting("Garrarix_Vysor", "Counts", "EtiquetaTotalUsd", "")
        If _valor = "" Then
            varEtiquetaTotalUsd = "Total a Pagar $."
        Else
            varEtiquetaTotalUsd = GetSetting("Garrarix_Vysor", "Counts", "EtiquetaTotalUsd", "")
        End If
        ' A missing value gives False. Otherwise the stored text is assigned as it stands.
        _valor = GetSetting("Garrarix_Vysor", "Counts", "EsBdUsd", "")
        If _valor = "" Then
            varEsBdUsd = False
        Else
            varEsBdUsd = GetSetting("Garrarix_Vysor", "Counts", "EsBdUsd", "")
        End If
        'autoejecuta el tiempo que debe demorar el mensaje emergente de venta culminada del último
        Timer2.Interval = varTimer
        'verifica que la fecha actual no esté vencida por el sistema
        varDiasActivos = DateDiff(DateInterval.Day, FechaDiaWEB, FechaVencimientoWEB)
        ' varDiasActivos counts whole days from today's date to the expiry date, so an expiry 10
        ' days ahead gives 10. Zero or less marks the licence expired and disables product code
        ' entry. From 1 to 30 shows the renewal warning in orange, and over 30 shows lime. Focus
        ' moves to the code box only when it is enabled.
        If varDiasActivos <= 0 Then
            lblDias.ForeColor = Color.Red
            lblMensajeExpira.Visible = True
            txtCodProd.Enabled = False
        Else
            If varDiasActivos > 0 And varDiasActivos <= 30 Then
                lblMensajeVence.Visible = True
                lblDias.ForeColor = Color.Orange
            Else
                lblMensajeVence.Visible = False
                lblDias.ForeColor = Color.Lime
            End If
            txtCodProd.Enabled = True
            txtCodProd.Focus()
            txtCodProd.SelectAll()
        End If
        'asigna valores a las etiquetas que debe mostrar
        lblDias.Text = varDiasActivos
        ' These labels show values set earlier by the configuration and lookup routines.
        lblServidor.Text = BDServer
        lblBaseDatos.Text = BDName
        lblEmpresa.Text = NombreSaint
        lblNroSerial.Text = LicSaint
        lblCanalSaint.Text = CanalInstalador


        ' Factor is shown as it stands, with no formatting.
        lblFactor.Text = Factor
        lblEtiquetaTotalBs.Text = varEtiquetaTotal
        lblEtiquetaTotalUsd.Text = varEtiquetaTotalUsd

        ' A stored logo is kept as Base64 text and is turned back into an image by Base64ToImage.
        base64Logo = GetSetting("Garrarix_Vysor", "Counts", "Logo", "")
        Dim defaultImage As Image
        ' The path is built from the current working directory, not the executable's folder. It
        ' ends in a separator, so a file name can be appended directly.
        Dim rutaPorDefecto As String = Path.Combine(Environment.CurrentDirectory, "Logo") & Path.DirectorySeparatorChar
        ' sin-logo.jpg is loaded, and let go at once, even when a stored logo exists. It must be in
        ' the Logo folder under the current working directory, or the load fails.
        defaultImage = Image.FromFile(rutaPorDefecto & "sin-logo.jpg")
        defaultImage.Dispose()
        If base64Logo <> "" Then
            PictureBox1.BackgroundImage = Base64ToImage(base64Logo)
            PictureBox1.BackgroundImageLayout = ImageLayout.Zoom
        Else
            ' The file is loaded again because the earlier instance was released. This instance
            ' stays in use as the PictureBox background.
            defaultImage = Image.FromFile(rutaPorDefecto & "sin-logo.jpg")
            PictureBox1.BackgroundImage = defaultImage
            PictureBox1.BackgroundImageLayout = ImageLayout.Zoom
        End If
        ' The image folder and the channel contact texts are read with no default, so missing
        ' settings leave empty strings.
        rutaImagenes = GetSetting("Garrarix_Vysor", "Counts", "rutaImagenes", "")
        lblWhatsAppCanal.Text = GetSetting("Garrarix_Vysor", "Counts", "WhatsAppCanal", "")
        lblInstagramCanal.Text = GetSetting("Garrarix_Vysor", "Counts", "InstagramCanal", "")

        ' The panel follows verDatosCanal, which was normalised earlier to "1" or "0".
        If verDatosCanal = "1" Then
            panelCanal.Visible = True
        Else
            panelCanal.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Each tick rewrites the long date in the current culture's format and a 12-hour time with
    ''' seconds, both upper-cased so the AM/PM marker appears in capitals.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        lblFecha.Text = Date.Now.ToLongDateString.ToUpper
        lblHora.Text = Date.Now.ToString("hh:mm:ss tt").ToUpper
    End Sub

End Class
