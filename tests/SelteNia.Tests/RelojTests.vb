Imports System.Globalization

''' <summary>
''' Raises Timer1's tick once and checks that the form shows today's long date in capitals and a
''' 12-hour time no more than five seconds behind now.
''' </summary>
Public Class RelojTests
    <Fact>
    Sub UnTicDelRelojMuestraLaFechaYLaHora()
        Dim pantalla As New frmPos
        Disparar(pantalla.Timer1, "OnTick", EventArgs.Empty)
        Assert.Equal(Date.Now.ToLongDateString.ToUpper, pantalla.lblFecha.Text)
        Dim hora As Date = Date.ParseExact(pantalla.lblHora.Text, "hh:mm:ss tt", CultureInfo.CurrentCulture, DateTimeStyles.NoCurrentDateDefault)
        Assert.InRange((Date.Now.TimeOfDay - hora.TimeOfDay).TotalSeconds, 0, 5)
    End Sub
End Class
