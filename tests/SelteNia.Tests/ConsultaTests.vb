''' <summary>The on-line lookup against the SQL Server stand-in, through the form.</summary>
Public Class ConsultaTests
    Private ReadOnly pantalla As New frmPos

    Sub New()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        SaveSetting("Garrarix_Vysor", "Counts", "Precio", "1")
        LeerArchivoConfiguracionBD()
        Offline = "0"
        rutaImagenes = ""
        varEsBdUsd = False
    End Sub

    <Fact>
    Sub UnCodigoAlternoMuestraSuProductoConImpuestoYOferta()
        Escanear(pantalla, "7590000000017")
        Assert.Equal("HARINA DE MAIZ 1 KG", pantalla.lblDescripcion.Text)
        Assert.Equal("40,00", pantalla.lblPvp.Text)
        Assert.Equal("(16,00%) 6,40", pantalla.lblIva.Text)
        Assert.Equal("46,40", pantalla.lblTotal.Text)
        ' 46,40 over the Factor of 40 gives 1,16 dollars.
        Assert.Equal("1,16", pantalla.lblTotalUsd.Text)
        Assert.Equal("120", pantalla.lblExistencia.Text)
        Assert.Equal("La Molienda", pantalla.lblMarca.Text)
        ' The live offer, not the expired one numbered after it: 36 plus 16 % over a Factor of 40.
        Assert.Equal("De 6 A 12", pantalla.lblOferta.Text)
        ' 36 plus 16 % is 41,76, and 41,76 over 40 rounds to 1,04.
        Assert.Equal("$ 1,04", pantalla.lblPrecioOferta.Text)
        Assert.True(pantalla.Timer2.Enabled)
    End Sub

    <Fact>
    Sub UnCodigoDeProductoSinCodigoAlternoSeMuestraExento()
        Escanear(pantalla, "P003")
        Assert.Equal("ARROZ 1 KG", pantalla.lblDescripcion.Text)
        Assert.Equal("0,00 (0,00%)", pantalla.lblIva.Text)
        ' With no tax the total is the price itself, and 30,00 over 40 gives 0,75.
        Assert.Equal("30,00", pantalla.lblTotal.Text)
        Assert.Equal("0,75", pantalla.lblTotalUsd.Text)
        Assert.Equal("80", pantalla.lblExistencia.Text)
    End Sub

    <Fact>
    Sub UnEmpaqueMuestraSuPrecioYExistenciaEnUnidades()
        Escanear(pantalla, "P002")
        Assert.Equal("24,00", pantalla.lblPvp.Text)
        ' 24,00 plus 16 % is 27,84.
        Assert.Equal("27,84", pantalla.lblTotal.Text)
        Assert.Equal("CAJA", pantalla.lblUnidad.Text)
        ' 3 packages of 12 and 5 loose units.
        Assert.Equal("41", pantalla.lblExistencia.Text)
    End Sub

    <Fact>
    Sub UnaEtiquetaDePesoCobraElPesoDelProducto()
        ' Refere 123456, 1,250 kg at 200 the kilogram, plus 16 %.
        Escanear(pantalla, "2123456012508")
        Assert.Equal("QUESO BLANCO", pantalla.lblDescripcion.Text)
        Assert.Equal("200,00", pantalla.lblPvp.Text)
        ' The price shown stays at 200 the kilogram, while tax and total use the weight: 200 times
        ' 1,250 is 250, 16 % of that is 40, and the total is 290.
        Assert.Equal("40,00", pantalla.lblIva.Text)
        Assert.Equal("290,00", pantalla.lblTotal.Text)
    End Sub

    <Fact>
    Sub UnaEtiquetaDePesoSinImpuestoCobraElPesoTambienEnDolares()
        ' 1,500 kg at 100 with a 0 % tax row, then 2 kg at 60 with no tax row, over a Factor of 40.
        Escanear(pantalla, "2234567015004")
        Assert.Equal("150,00", pantalla.lblTotal.Text)
        Assert.Equal("3,75", pantalla.lblTotalUsd.Text)
        Escanear(pantalla, "2345678020000")
        Assert.Equal("120,00", pantalla.lblTotal.Text)
        Assert.Equal("3,00", pantalla.lblTotalUsd.Text)
    End Sub

    <Fact>
    Sub UnCodigoDesconocidoNoEstaRegistrado()
        Escanear(pantalla, "9999999999999")
        Assert.Equal("Producto NO registrado...", pantalla.lblDescripcion.Text)
        Assert.Equal("0,00", pantalla.lblTotal.Text)
    End Sub

    <Fact>
    Sub UnaConsultaFallidaDaUnaTablaVacia()
        Assert.Equal(0, HacerQuery("SELECT * FROM TABLA_QUE_NO_EXISTE", CadenaConex).Rows.Count)
    End Sub

    <Fact>
    Sub UnTicDelTimer2VuelveLaPantallaALaEspera()
        Escanear(pantalla, "7590000000017")
        Assert.Equal("HARINA DE MAIZ 1 KG", pantalla.lblDescripcion.Text)
        Disparar(pantalla.Timer2, "OnTick", EventArgs.Empty)
        ' The tick disables Timer2 and clears the labels back to the waiting screen.
        Assert.False(pantalla.Timer2.Enabled)
        Assert.Equal("CONSULTE UN ARTICULO", pantalla.lblDescripcion.Text)
        Assert.Equal("0,00", pantalla.lblTotal.Text)
        Assert.Equal("0,00", pantalla.lblTotalUsd.Text)
        Assert.Equal("", pantalla.lblExistencia.Text)
        Assert.Equal("", pantalla.lblMarca.Text)
    End Sub
End Class
