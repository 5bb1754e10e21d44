Imports System.Globalization
Imports System.Reflection
Imports System.Threading

' The tests change the working folder and the shared values: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Drives the forms as a user does: their own events, raised on their own controls.</summary>
Friend Module Pantalla
    ''' <summary>Raises a control's or timer's own event through its protected On... method.</summary>
    Sub Disparar(objeto As Object, metodo As String, argumentos As EventArgs)
        objeto.GetType().GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(objeto, {argumentos})
    End Sub

    ''' <summary>Types a code into txtCodProd and presses Enter, with the shop's number format.</summary>
    Sub Escanear(pantalla As frmPos, codigo As String)
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-VE")
        pantalla.txtCodProd.Text = codigo
        Disparar(pantalla.txtCodProd, "OnKeyPress", New KeyPressEventArgs(ControlChars.Cr))
    End Sub

    ''' <summary>Runs the action and closes each message box it opens; gives back how many opened.</summary>
    Function ContarMensajes(accion As Action) As Integer
        Dim mensajes As Integer = 0
        Using reloj As New System.Windows.Forms.Timer With {.Interval = 200}
            AddHandler reloj.Tick, Sub()
                                       For Each abierto As Form In Application.OpenForms.Cast(Of Form).ToList
                                           If abierto.Modal Then
                                               mensajes += 1
                                               abierto.Close()
                                           End If
                                       Next
                                   End Sub
            reloj.Start()
            accion()
        End Using
        Return mensajes
    End Function
End Module
