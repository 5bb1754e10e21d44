''' <summary>Leaving the screen: the permission dialog.</summary>
Public Class SalidaTests
    ''' <summary>
    ''' Saves supervisor and 1234 as the allowed pair, then clicks Aceptar with no password, a wrong
    ''' one and the right one. Each refusal opens exactly one message box and leaves DialogResult at
    ''' None, and only the right pair sets it to OK with no message.
    ''' </summary>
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
End Class
