''' <summary>
''' Permission dialog: only a user and password equal to the "Usuario" and "Clave" settings close
''' it with OK. Cancelar and the close box give Cancel.
''' </summary>
Partial Public Class frmLoginPermiso
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If txtUsuario.Text = "" Or txtClave.Text = "" Then
            MessageBox.Show("Debe indicar el usuario y la clave.",
                            "Informe de Sistemas", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf txtUsuario.Text = GetSetting("Garrarix_Vysor", "Counts", "Usuario", "") And
               txtClave.Text = GetSetting("Garrarix_Vysor", "Counts", "Clave", "") Then
            Me.DialogResult = DialogResult.OK
        Else
            MessageBox.Show("Usuario o clave incorrectos.",
                            "Informe de Sistemas", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
