' A Windows Forms screen for looking up products. It shows the product's description, price, IVA,
' totals in Bs and USD, stock, brand and unit, along with an offer panel and the product's
' picture. F4 closes the application straight away. The exit button closes it only after a
' separate permission dialog returns OK. Timer2 clears the shown result on its first tick and then
' switches itself off.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents so that the Handles clauses below, such as
    ''' cmdSalir.Click and Timer2.Tick, can bind to it. Renaming a control means updating those
    ''' clauses too.
    ''' </summary>
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents txtCodProd As TextBox
    Friend WithEvents cmdSalir As Button
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents lblDescripcion As Label
    Friend WithEvents lblEtiquetaUnidad As Label
    Friend WithEvents lblEtiquetaMarca As Label
    Friend WithEvents lblEtiquetaExistencia As Label
    Friend WithEvents lblTotalUsd As Label
    Friend WithEvents lblEtiquetaTotalUsd As Label
    Friend WithEvents lblTotal As Label
    Friend WithEvents lblEtiquetaTotalBs As Label
    Friend WithEvents lblIva As Label
    Friend WithEvents lblEtiquetaIva As Label
    Friend WithEvents lblPvp As Label
    Friend WithEvents lblEtiquetaPvp As Label
    Friend WithEvents lblFecha As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents lblHora As Label
    Friend WithEvents lblNroSerial As Label
    Friend WithEvents lblEmpresa As Label
    Friend WithEvents lblBaseDatos As Label
    Friend WithEvents lblDias As Label
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents cmdConfig As Button
    Friend WithEvents pbBcv As PictureBox
    Friend WithEvents lblBcv As Label
    Friend WithEvents lblMensajeExpira As Label
    Friend WithEvents lblMensajeVence As Label
    Friend WithEvents lblUnidad As Label
    Friend WithEvents lblMarca As Label
    Friend WithEvents lblExistencia As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblServidor As Label
    Friend WithEvents PictureBox8 As PictureBox
    Friend WithEvents PictureBox9 As PictureBox
    Friend WithEvents lblFactor As Label
    Friend WithEvents lblEtiquetaFactor As Label
    Friend WithEvents Timer2 As Timer
    Friend WithEvents Timer3 As Timer
    Friend WithEvents Timer4 As Timer
    Friend WithEvents Label12 As Label
    Friend WithEvents PictureBox11 As PictureBox
    Friend WithEvents Timer5 As Timer
    Friend WithEvents lblestatus As Label
    Friend WithEvents panelOferta As Panel
    Friend WithEvents PictureBox12 As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents lblOferta As Label
    Friend WithEvents lblPrecioOferta As Label
    Friend WithEvents panelCanal As Panel
    Friend WithEvents lblInstagramCanal As Label
    Friend WithEvents lblWhatsAppCanal As Label
    Friend WithEvents PictureBox10 As PictureBox
    Friend WithEvents PictureBox6 As PictureBox
    Friend WithEvents lblCanalSaint As Label
    Friend WithEvents PictureBox7 As PictureBox

    ''' <summary>
    ''' InitializeComponent creates every control, so any code that touches a control must come
    ''' after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmPos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Unlike cmdSalir, this exit path asks for no permission.
        If e.KeyCode = Keys.F4 Then
            Application.Exit()


        End If
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        ' ShowDialog blocks until the permission form closes, so its DialogResult is final when it
        ' is checked below.
        Dim frm As New frmLoginPermiso
        frm.ShowDialog()

        ' Only an OK result exits the application. Any other way of closing the dialog returns the
        ' user to this screen.
        If frm.DialogResult = DialogResult.OK Then

            Application.Exit()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here on
        ' both paths.
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Once a result has stood for the "Timer" setting's time, the screen goes back to waiting as
    ''' the designer shows it.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' Disabling the timer first makes the reset run once per enabling rather than on every
        ' interval.
        Timer2.Enabled = False
        lblDescripcion.Text = "CONSULTE UN ARTICULO"
        lblDescripcion.ForeColor = Color.FromArgb(192, 64, 0)
        lblPvp.Text = "0,00"
        lblIva.Text = "0,00"
        lblTotal.Text = "0,00"
        lblTotalUsd.Text = "0,00"
        lblExistencia.Text = ""
        lblMarca.Text = ""
        lblUnidad.Text = ""
        panelOferta.Visible = False
        ' Images come from an "Imagen" folder under the current directory unless rutaImagenes
        ' holds another path.
        Dim varRutaImagenes As String = Path.Combine(Environment.CurrentDirectory, "Imagen")
        If rutaImagenes <> "" Then varRutaImagenes = rutaImagenes
        ' The old image is held so it can be disposed only after the PictureBox has a replacement.
        ' Disposing it earlier would leave the control drawing a disposed image. An image loaded
        ' with Image.FromFile also keeps its file locked until it is disposed.
        Dim imagenAnterior As Image = PictureBox3.BackgroundImage
        PictureBox3.BackgroundImage = Image.FromFile(Path.Combine(varRutaImagenes, "producto-sin-imagen.png"))
        imagenAnterior.Dispose()
    End Sub
End Class
