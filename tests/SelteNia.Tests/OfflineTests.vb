''' <summary>The off-line lookup in the exported text files of the working folder's OffLine folder.</summary>
Public Class OfflineTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a fresh temporary working folder with OffLine and Imagen subfolders and a
    ''' two-product SAPROD.TXT, built in the constructor and deleted in Dispose, which also puts the
    ''' working folder back. The data files hold one record per line with semicolon-separated
    ''' fields, and each test writes the other files it needs before scanning.
    ''' </summary>
    Private ReadOnly carpeta As String = Path.Combine(Path.GetTempPath(), "selte-offline-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly pantalla As New frmPos

    Sub New()
        Directory.CreateDirectory(Path.Combine(carpeta, "OffLine"))
        Directory.CreateDirectory(Path.Combine(carpeta, "Imagen"))
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Imagen", "producto-sin-imagen.png"), Path.Combine(carpeta, "Imagen", "producto-sin-imagen.png"))
        File.WriteAllText(Path.Combine(carpeta, "OffLine", "SAPROD.TXT"), "P009;Cafe molido 250 g;80;78;76" & vbCrLf & "P010;Leche en polvo 400 g;100;95;90" & vbCrLf)
        Environment.CurrentDirectory = carpeta
        SaveSetting("Garrarix_Vysor", "Counts", "Precio", "1")
        Offline = "1"
        ' Off-line the database can't be reached: the company data stays as it was.
        CadenaConex = ""
        Factor = 40
        varEsBdUsd = False
        rutaImagenes = ""
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Directory.Delete(carpeta, True)
    End Sub

    <Fact>
    Sub UnCodigoAlternoLlevaASuProductoConImpuestoYOferta()
        File.WriteAllText(Path.Combine(carpeta, "OffLine", "SACODBAR.TXT"), "P009;7591111111104" & vbCrLf & "P010;7591111111111" & vbCrLf)
        ' The P0105 row starts like P010 but its 8 % is not applied; only the 16 % row counts.
        File.WriteAllText(Path.Combine(carpeta, "OffLine", "SATAXPRD.TXT"), "P0105;IVA;8" & vbCrLf & "P010;IVA;16" & vbCrLf)
        File.WriteAllText(Path.Combine(carpeta, "OffLine", "OFERTA.TXT"), "7591111111111;6;12;90;2099-12-31" & vbCrLf)
        Escanear(pantalla, "7591111111111")
        Assert.Equal("LECHE EN POLVO 400 G", pantalla.lblDescripcion.Text)
        Assert.Equal("100,00", pantalla.lblPvp.Text)
        Assert.Equal("(16,00%) 16,00", pantalla.lblIva.Text)
        Assert.Equal("116,00", pantalla.lblTotal.Text)
        ' 116,00 over the Factor of 40 gives 2,90, and the offer's 90 over 40 gives 2,25, with no
        ' tax added.
        Assert.Equal("2,90", pantalla.lblTotalUsd.Text)
        Assert.Equal("De 6 A 12", pantalla.lblOferta.Text)
        Assert.Equal("$ 2,25", pantalla.lblPrecioOferta.Text)
    End Sub

    <Fact>
    Sub SinLosCuatroArchivosAvisaQueNoSeGeneraron()
        ' Only SAPROD.TXT exists here, so the lookup reports the missing exports instead of a
        ' product.
        Escanear(pantalla, "7591111111111")
        Assert.Equal("Archivos NO Generados", pantalla.lblDescripcion.Text)
    End Sub
End Class
