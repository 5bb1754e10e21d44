''' <summary>
''' Values shared by the form's files: frmPos_Load sets them and txtCodProd_KeyPress reads them.
''' </summary>
Public Module Globales
    Public CadenaConex As String = ""
    Public BDServer As String = ""
    Public BDName As String = ""
    Public NombreSaint As String = ""
    Public LicSaint As String = ""
    Public Factor As Double = 0
    Public varEsBdUsd As Boolean = False
    Public UrlWeb As String = ""
    Public CodUsuarioWEB As String = ""
    ' Today's and the expiry date as text; Object lets DateDiff in frmPos_Load take them late-bound.
    Public FechaDiaWEB As Object = ""
    Public FechaActivacionWEB As String = ""
    Public FechaVencimientoWEB As Object = ""
    Public FechaDiaWEB2 As String = ""
    Public FechaActivacionWEB2 As String = ""
    Public FechaVencimientoWEB2 As String = ""
    Public CanalInstalador As String = ""
    Public PAIS As String = ""
    Public MONEDA As String = ""
    Public Offline As String = ""
    Public verDatosCanal As String = ""
    Public varTimer As Integer = 0
    Public varEtiquetaTotal As String = ""
    Public varEtiquetaTotalUsd As String = ""
    Public varDiasActivos As Long = 0
    Public base64Logo As String = ""
    Public rutaImagenes As String = ""
End Module
