''' <summary>Leaving the screen: the permission dialog, and the screen going back to waiting.</summary>
Public Class SalidaTests
    <Fact>
    Sub SoloElUsuarioYLaClaveGuardadosDanPermiso()
        SaveSetting("Garrarix_Vysor", "Counts", "Usuario", "supervisor")
        SaveSetting("Garrarix_Vysor", "Counts", "Clave", "1234")
        Using dialogo As New frmLoginPermiso
            dialogo.txtUsuario.Text = "supervisor"
            Assert.Equal(1, ContarMensajes(Sub() Disparar(dialogo.cmdAceptar, "OnClick", EventArgs.Empty)))
            Assert.Equal(DialogResult.None, dialogo.DialogResult)

            dialogo.txtClave.Text = "4321"
            Assert.Equal(1, ContarMensajes(Sub() Disparar(dialogo.cmdAceptar, "OnClick", EventArgs.Empty)))
            Assert.Equal(DialogResult.None, dialogo.DialogResult)

            dialogo.txtClave.Text = "1234"
            Assert.Equal(0, ContarMensajes(Sub() Disparar(dialogo.cmdAceptar, "OnClick", EventArgs.Empty)))
            Assert.Equal(DialogResult.OK, dialogo.DialogResult)
        End Using
    End Sub

    <Fact>
    Sub UnTicDelTimer2VuelveLaPantallaALaEspera()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        SaveSetting("Garrarix_Vysor", "Counts", "Precio", "1")
        LeerArchivoConfiguracionBD()
        Offline = "0"
        rutaImagenes = ""
        Dim pantalla As New frmPos
        Escanear(pantalla, "7590000000017")
        Assert.Equal("HARINA DE MAIZ 1 KG", pantalla.lblDescripcion.Text)
        Disparar(pantalla.Timer2, "OnTick", EventArgs.Empty)
        Assert.False(pantalla.Timer2.Enabled)
        Assert.Equal("CONSULTE UN ARTICULO", pantalla.lblDescripcion.Text)
        Assert.Equal("0,00", pantalla.lblTotal.Text)
        Assert.Equal("0,00", pantalla.lblTotalUsd.Text)
        Assert.Equal("", pantalla.lblExistencia.Text)
        Assert.Equal("", pantalla.lblMarca.Text)
    End Sub
End Class
