' Looks up a scanned or typed product code when Enter or Tab is pressed in txtCodProd, and fills
' the price labels, the product picture and the offer panel with the result. When Offline is not
' "1", the code goes through HacerQuery against the barcode, product, tax and offer tables. It
' tries an alternate barcode first, then a direct product code, and last a weighed-item code whose
' characters carry a reference and a weight. When Offline is "1", the same lookup runs over
' semicolon-separated text files in the OffLine folder, with Timer5 paused while they are read.
' The tax percentage, the packaging flag and the stored Precio setting decide which price, unit
' and stock are shown, and varEsBdUsd with Factor turn the total into the two currencies shown
' side by side.
Partial Public Class frmPos
    Inherits Form

    Private Sub txtCodProd_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodProd.KeyPress
        ' Pictures are looked for in an Imagen folder under the working directory unless
        ' rutaImagenes holds a folder, in which case that folder is used instead. Both forms end
        ' in a directory separator, so a file name can be appended to them directly.
        Dim varRutaImagenes As String = Path.Combine(Environment.CurrentDirectory, "Imagen") & Path.DirectorySeparatorChar

        If rutaImagenes <> "" Then varRutaImagenes = rutaImagenes & Path.DirectorySeparatorChar

        ' InStr returns the 1-based position of the key in the list, or 0 when the key is absent.
        ' Any non-zero position converts to True, so each listed character is swallowed before it
        ' reaches the box. Text pasted into the box does not raise KeyPress, so those characters
        ' can still arrive that way.
        If InStr("'´[]{}^`|¬&#$=%", e.KeyChar) Then
            e.Handled = True
        Else
            e.Handled = False
        End If
        ' Timer2 is switched off on every key press and is turned back on only when Enter or Tab
        ' starts a lookup, so it stays idle while a code is being typed.
        Timer2.Enabled = False
        ' pre_Final holds the selected price before tax and pre_Final2 the same price with tax
        ' added; the branches below fill both before the labels are formatted from them.
        Dim pre_Final As Double

        Dim pre_Final2 As Double
        ' Enter or Tab ends the scan and runs the lookup. All other keys only edit the code.
        If (e.KeyChar = ControlChars.Cr) Or (e.KeyChar = ControlChars.Tab) Then
            ' Called on every Enter or Tab, in both online and offline mode, ahead of the lookup
            ' itself.
            BuscarDatosSaint()
            ' The picture shown before this lookup is kept so it can be disposed at the end once a
            ' branch has replaced it. Image.FromFile keeps its file open until the image is
            ' disposed, so dropping this step would leave each replaced picture file held open.
            Dim imagenAnterior As Image = Me.PictureBox3.BackgroundImage
            Dim precio_pesado As Double
            Dim miDataProd As New DataTable
            Dim miDataUpc As New DataTable
            Dim miDataIva As New DataTable
            Dim miDataOferta As New DataTable
            Dim cod_prod As String = ""

            Timer2.Enabled = True
            ' precio_sin_iva is filled from PrecioU, PrecioU2 or PrecioU3 according to the Precio
            ' setting. It is used instead of pre_Final whenever the product is sold by package
            ' (EsEmpaque True), and it stays 0 when the setting is not 1, 2 or 3.
            Dim precio_usd_sin_iva As Double = 0
            Dim precio1_usd2 As Double = 0
            Dim precio1_usd3 As Double = 0
            Dim precio_sin_iva As Double = 0
            ' Offline set to "1" switches the lookup to the text files under OffLine; any other
            ' value queries the database through HacerQuery on CadenaConex.
            If Offline <> "1" Then
                ' The typed text is first treated as an alternate barcode. Single quotes are
                ' doubled so the text can sit inside the SQL string literal, and TOP 1 means only
                ' the first matching row is used when several products share the same code.
                miDataUpc = HacerQuery("SELECT TOP 1 * FROM SACODBAR WHERE CodAlte='" & txtCodProd.Text.Replace("'", "''") & "' ", CadenaConex)
                If miDataUpc.Rows.Count > 0 Then
                    cod_prod = miDataUpc.Rows(0)("CodProd")
                    ' The product code found for the barcode selects the product row, and every
                    ' branch below reads only row 0 of the result.
                    miDataProd = HacerQuery("SELECT * FROM SAPROD WHERE CodProd='" & cod_prod & "' ", CadenaConex)
                    If miDataProd.Rows.Count > 0 Then

                        ' Pictures are tried as the code with .png, then .jpg, then .jpeg, and the
                        ' placeholder picture from the same folder is loaded when none of them
                        ' exists.
                        Dim varImagenPng As String = cod_prod & ".png"
                        Dim varImagenJpg As String = cod_prod & ".jpg"
                        Dim varImagenJpeg As String = cod_prod & ".jpeg"

                        ' With no picture folder configured, the .png candidate is replaced by the
                        ' placeholder's name, so the placeholder in the default Imagen folder is
                        ' loaded on the first check. The direct-code and weighed-item branches
                        ' below do not make this substitution.
                        If rutaImagenes = "" Then
                            varImagenPng = "producto-sin-imagen.png"
                        End If

                        If File.Exists(varRutaImagenes & varImagenPng) Then
                            Me.PictureBox3.BackgroundImage = Image.FromFile(varRutaImagenes & varImagenPng)
                            Me.PictureBox3.BackgroundImageLayout = ImageLayout.Zoom
                        ElseIf File.Exists(varRutaImagenes & varImagenJpg) Then
                            Me.PictureBox3.BackgroundImage = Image.FromFile(varRutaImagenes & varImagenJpg)
                            Me.PictureBox3.BackgroundImageLayout = ImageLayout.Zoom
                        ElseIf File.Exists(varRutaImagenes & varImagenJpeg) Then
                            Me.PictureBox3.BackgroundImage = Image.FromFile(varRutaImagenes & varImagenJpeg)
                            Me.PictureBox3.BackgroundImageLayout = ImageLayout.Zoom
                        Else
                            Me.PictureBox3.BackgroundImage = Image.FromFile(varRutaImagenes & "producto-sin-imagen.png")
                            Me.PictureBox3.BackgroundImageLayout = ImageLayout.Zoom
                        End If
                        ' The price column name is built from the stored Precio setting, so a
                        ' setting of 2 reads column Precio2. The same setting then selects which
                        ' of PrecioU, PrecioU2 and PrecioU3 becomes precio_sin_iva.
                        pre_Final = miDataProd.Rows(0)("Precio" & GetSetting("Garrarix_Vysor", "Counts", "Precio", "")) 'precio norma
                        precio_usd_sin_iva = miDataProd.Rows(0)("PrecioU")
                        precio1_usd2 = miDataProd.Rows(0)("PrecioU2")
                        precio1_usd3 = miDataProd.Rows(0)("PrecioU3")
                        If GetSetting("Garrarix_Vysor", "Counts", "Precio", "") = 1 Then
                            precio_sin_iva = precio_usd_sin_iva
                        End If
                        If GetSetting("Garrarix_Vysor", "Counts", "Precio", "") = 2 Then
                            precio_sin_iva = precio1_usd2
                        End If
                        If GetSetting("Garrarix_Vysor", "Counts", "Precio", "") = 3 Then
                            precio_sin_iva = precio1_usd3
                        End If
                        lblDescripcion.Text = miDataProd.Rows(0)("Descrip").ToString.ToUpper
                        lblDescripcion.ForeColor = Color.Orange

                        lblMarca.Text = miDataProd.Rows(0)("Marca").ToString

                        ' Among offer lines for this product with TipoOfe 0 and Medida 1 whose
                        ' header has not expired (FechaV on or after the server's current time),
                        ' the one with the highest NroUnico is taken. MontoTotal is the value the
                        ' database function FN_ADM_PRICETAXPRD returns for the offer amount.
                        miDataOferta = HacerQuery("SELECT TOP 1 SAITEO.CodItem,SAITEO.Monto,SAITEO.Desde,SAITEO.Hasta,SAOFER.FechaE,SAOFER.FechaV,dbo.FN_ADM_PRICETAXPRD(SAITEO.CodItem,SAITEO.Monto,'1','0') AS MontoTotal FROM SAITEO INNER JOIN SAOFER ON (SAOFER.NumeroD = SAITEO.NumeroD) WHERE SAITEO.CodItem = '" & cod_prod & "' AND SAITEO.TipoOfe='0' AND SAITEO.Medida='1' AND SAOFER.FechaV >= GETDATE() ORDER BY SAITEO.NroUnico DESC ", CadenaConex)
                        If miDataOferta.Rows.Count > 0 Then
                            ' The panel is made visible only when an offer row exists, and Desde
                            ' and Hasta are shown without decimals as the offer's range.
                            Me.panelOferta.Visible = True
                            Me.lblOferta.Text = "De " & FormatNumber(miDataOferta.Rows(0)("Desde"), 0) & " A " & FormatNumber(miDataOferta.Rows(0)("Hasta"), 0)
                            ' When varEsBdUsd is True, the stored amount is shown as is; otherwise
                            ' it is divided by Factor. For example, MontoTotal 360 with Factor 36
                            ' shows 10 with two decimals.
                            Me.lblPrecioOferta.Text = "$ " & IIf(varEsBdUsd = True, FormatNumber(miDataOferta.Rows(0)("MontoTotal"), 2), FormatNumber(miDataOferta.Rows(0)("MontoTotal") / Factor, 2))
                        End If

                        ' Only percentage taxes (EsPorct=1) are read, and the Monto of the first
                        ' row is taken as the rate in percent.
                        miDataIva = HacerQuery("SELECT * FROM SATAXPRD WHERE CodProd='" & cod_prod & "' AND EsPorct=1 ", CadenaConex)
                        If miDataIva.Rows.Count > 0 Then
                            If miDataIva.Rows(0)("Monto") > 0 Then
                                ' Tax is added as a percentage of the pre-tax price: pre_Final 10
                                ' with Monto 16 gives 10 + 1.6 = 11.6.
                                pre_Final2 = pre_Final + ((pre_Final * miDataIva.Rows(0)("Monto")) / 100)
                                ' Products not sold by package show the Precio column, the Unidad
                                ' unit and Existen as stock. Packaged products show
                                ' precio_sin_iva, UndEmpaq and a stock counted in single units.
                                If miDataProd.Rows(0)("EsEmpaque") = False Then
                                    lblPvp.Text = FormatNumber(pre_Final, 2)
                                    lblIva.Text = "(" & FormatNumber(miDataIva.Rows(0)("Monto"), 2) & "%) " & FormatNumber(((miDataProd.Rows(0)("Precio" & GetSetting("Garrarix_Vysor", "Counts", "Precio", "")) * miDataIva.Rows(0)("Monto")) / 100), 2)
                                    ' lblTotal and lblTotalUsd show the same total in the two
                                    ' currencies linked by Factor. With varEsBdUsd True, the
                                    ' database total is multiplied by Factor for lblTotal and
                                    ' shown unchanged in lblTotalUsd; otherwise it is shown
                                    ' unchanged in lblTotal and divided by Factor for lblTotalUsd.
                                    ' For example, 11.6 with Factor 36 and varEsBdUsd True shows
                                    ' 417.60 and 11.60.
                                    lblTotal.Text = IIf(varEsBdUsd = True, FormatNumber(pre_Final2 * Factor, 2), FormatNumber(pre_Final2, 2))
                                    lblTotalUsd.Text = IIf(varEsBdUsd = True, FormatNumber(pre_Final2, 2), FormatNumber(pre_Final2 / Factor, 2))
                                    lblUnidad.Text = miDataProd.Rows(0)("Unidad").ToString
                                    lblExistencia.Text = FormatNumber(miDataProd.Rows(0)("Existen"), 0)
                                Else

                                    ' For a packaged product, the tax label and both totals are
                                    ' recomputed from precio_sin_iva rather than taken from
                                    ' pre_Final2.
                                    lblPvp.Text = FormatNumber(precio_sin_iva, 2)
                                    lblIva.Text = "(" & FormatNumber(miDataIva.Rows(0)("Monto"), 2) & "%) " & FormatNumber(((precio_sin_iva * miDataIva.Rows(0)("Monto")) / 100), 2)
                                    lblTotal.Text = IIf(varEsBdUsd = True, FormatNumber((precio_sin_iva + ((precio_sin_iva * miDataIva.Rows(0)("Monto")) / 100)) * Factor, 2), FormatNumber(precio_sin_iva + ((precio_sin_iva * miDataIva.Rows(0)("Monto")) / 100), 2))
                                    lblTotalUsd.Text = IIf(varEsBdUsd = True, FormatNumber(precio_sin_iva + ((precio_sin_iva * miDataIva.Rows(0)("Monto")) / 100), 2), FormatNumber((precio_sin_iva + ((precio_sin_iva * miDataIva.Rows(0)("Monto")) / 100)) / Factor, 2))
                                    lblUnidad.Text = miDataProd.Rows(0)("UndEmpaq").ToString
                                    ' Stock is converted to single units: whole packages times
                                    ' CantEmpaq, treated as 1 when the column is null, plus loose
                                    ' units. Existen 3, CantEmpaq 12 and ExUnidad 5 show 41.
                                    lblExistencia.Text = FormatNumber((miDataProd.Rows(0)("Existen") * IIf(IsDBNull(miDataProd.Rows(0)("CantEmpaq")) = True, 1, miDataProd.Rows(0)("CantEmpaq"))) + miDataProd.Rows(0)("ExUnidad"), 0)
                                End If
                            Else
                                ' A tax row whose rate is zero or less is shown as 0% with no tax
                                ' amount, and the total equals the pre-tax price.
                                pre_Final2 = pre_Final
                                If miDataProd.Rows(0)("EsEmpaque") = False Then
                                    lblPvp.Text = FormatNumber(pre_Final, 2)
                                    lblIva.Text = "(" & FormatNumber(0, 2) & "%) " & FormatNumber(0, 2)
                                    lblTotal.Text = IIf(varEsBdUsd = True, FormatNumber(pre_Final2 * Factor, 2), FormatNumber(pre_Final2, 2))
                                    lblTotalUsd.Text = IIf(varEsBdUsd = True, FormatNumber(pre_Final2, 2), FormatNumber(pre_Final2 / Factor, 2))
                                    lblUnidad.Text = miDataProd.Rows(0)("Unidad").ToString
                                    lblExistencia.Text = FormatNumber(miDataProd.Rows(0)("Existen"), 0)
                                Else

                                    lblPvp.Text = FormatNumber(precio_sin_iva, 2)
                                    lblIva.Text = "(" & FormatNumber(0, 2) & "%) " & FormatNumber(0, 2)
                                    lblTotal.Text = IIf(varEsBdUsd = True, FormatNumber(precio_sin_iva * Factor, 2), FormatNumber(precio_sin_iva, 2))
                                    lblTotalUsd.Text = IIf(varEsBdUsd = True, FormatNumber(precio_sin_iva, 2), FormatNumber(precio_sin_iva / Factor, 2))
                                    lblUnidad.Text = miDataProd.Rows(0)("UndEmpaq").ToString
                                    lblExistencia.Text = FormatNumber((miDataProd.Rows(0)("Existen") * miDataProd.Rows(0)("CantEmpaq")) + miDataProd.Rows(0)("ExUnidad"), 0)
                                End If

                            End If
                        Else
                            ' With no percentage-tax row the product is shown untaxed; the price
                            ' column is read again here and gives the same value as pre_Final.
                            pre_Final2 = miDataProd.Rows(0)("Precio" & GetSetting("Garrarix_Vysor", "Counts", "Precio", ""))
                            If miDataProd.Rows(0)("EsEmpaque") = False Then
                                lblPvp.Text = FormatNumber(pre_Final, 2)
                                lblIva.Text = "(" & FormatNumber(0, 2) & "%) " & FormatNumber(0, 2)
                                lblTotal.Text = IIf(varEsBdUsd = True, FormatNumber(pre_Final2 * Factor, 2), FormatNumber(pre_Final2, 2))
                                lblTotalUsd.Text = IIf(varEsBdUsd = True, FormatNumber(pre_Final2, 2), FormatNumber(pre_Final2 / Factor, 2))
                                lblUnidad.Text = miDataProd.Rows(0)("Unidad").ToString
                                lblExistencia.Text = FormatNumber(miDataProd.Rows(0)("Existen"), 0)
                            Else

                                lblPvp.Text = FormatNumber(precio_sin_iva, 2)
                                lblIva.Text = "(" & FormatNumber(0, 2) & "%) " & FormatNumber(0, 2)
                                lblTotal.Text = IIf(varEsBdUsd = True, FormatNumber(precio_sin_iva * Factor, 2), FormatNumber(precio_sin_iva, 2))
                                lblTotalUsd.Text = IIf(varEsBdUsd = True, FormatNumber(precio_sin_iva, 2), FormatNumber(precio_sin_iva / Factor, 2))
                                lblUnidad.Text = miDataProd.Rows(0)("UndEmpaq").ToString
                                lblExistencia.Text = FormatNumber((miDataProd.Rows(0)("Existen") * miDataProd.Rows(0)("CantEmpaq")) + miDataProd.Rows(0)("ExUnidad"), 0)
                            End If

                        End If

                    Else '----No se consigue el producto en el caso del upc
                        ' The barcode matched but no product row exists for it, so the labels are
                        ' reset to zero or blank and the placeholder picture is shown. The literal
                        ' "0,00" always uses a comma as the decimal mark, whatever the current
                        ' culture.
                        lblDescripcion.Text = "Producto NO registrado..."
                        lblDescripcion.ForeColor = Color.Red

                        lblPvp.Text = "0,00"
                        lblTotal.Text = "0,00"
                        lblIva.Text = "0,00"
                        lblTotalUsd.Text = "0,00"
                        lblExistencia.Text = ""
                        lblMarca.Text = ""
                        lblUnidad.Text = ""
                        Me.PictureBox3.BackgroundImage = Image.FromFile(varRutaImagenes & "producto-sin-imagen.png")
                        Me.PictureBox3.BackgroundImageLayout = ImageLayout.Zoom

                    End If

                Else 'EN UPC NO TRAJO NADA
                    ' When no barcode matches, the typed text itself is tried as the product code,
                    ' again with single quotes doubled.
                    miDataProd = HacerQuery("SELECT * FROM SAPROD WHERE CodProd='" & txtCodProd.Text.Replace("'", "''") & "' ", CadenaConex)
                    If miDataProd.Rows.Count > 0 Then
                        cod_prod = miDataProd.Rows(0)("CodProd")
                        Dim varImagenPng As String = cod_prod & ".png"
                        Dim varImagenJpg As String = cod_prod & ".jpg"
                        Dim varImagenJpeg As String = cod_prod & ".jpeg"

                        If File.Exists(varRutaImagenes & varImagenPng) Then
                            Me.PictureBox3.BackgroundImage = Image.FromFile(varRutaImagenes & varImagenPng)
                            Me.PictureBox3.BackgroundImageLayout = ImageLayout.Zoom
                        ElseIf File.Exists(varRutaImagenes & varImagenJpg) Then
                            Me.PictureBox3.BackgroundImage = Image.FromFile(varRutaImagenes & varImagenJpg)
                            Me.PictureBox3.BackgroundImageLayout = ImageLayout.Zoom
                        ElseIf File.Exists(varRutaImagenes & varImagenJpeg) Then
                            Me.PictureBox3.BackgroundImage = Image.FromFile(varRutaImagenes & varImagenJpeg)
                            Me.PictureBox3.BackgroundImageLayout = ImageLayout.Zoom
                        Else
                            Me.PictureBox3.BackgroundImage = Image.FromFile(varRutaImagenes & "producto-sin-imagen.png")
                            Me.PictureBox3.BackgroundImageLayout = ImageLayout.Zoom
                        End If

                        pre_Final = miDataProd.Rows(0)("Precio" & GetSetting("Garrarix_Vysor", "Counts", "Precio", "")) 'precio_norma
                        precio_usd_sin_iva = miDataProd.Rows(0)("PrecioU")
                        precio1_usd2 = miDataProd.Rows(0)("PrecioU2")
                        precio1_usd3 = miDataProd.Rows(0)("PrecioU3")
                        If GetSetting("Garrarix_Vysor", "Counts", "Precio", "") = 1 Then
                            precio_sin_iva = precio_usd_sin_iva
                        End If
                        If GetSetting("Garrarix_Vysor", "Counts", "Precio", "") = 2 Then
                            precio_sin_iva = precio1_usd2
                        End If
                        If GetSetting("Garrarix_Vysor", "Counts", "Precio", "") = 3 Then
                            precio_sin_iva = precio1_usd3
                        End If
                        lblDescripcion.Text = miDataProd.Rows(0)("Descrip").ToString.ToUpper
                        lblDescripcion.ForeColor = Color.Orange

                        lblMarca.Text = miDataProd.Rows(0)("Marca").ToString

                        ' On this path the tax label is written as the amount followed by the rate
                        ' in brackets, the reverse of the barcode branch, and no offer query is
                        ' run.
                        miDataIva = HacerQuery("SELECT * FROM SATAXPRD WHERE CodProd='" & miDataProd.Rows(0)("CodProd") & "' AND EsPorct=1 ", CadenaConex)
                        If miDataIva.Rows.Count > 0 Then
                            If miDataIva.Rows(0)("Monto") > 0 Then
                                pre_Final2 = miDataProd.Rows(0)("Precio" & GetSetting("Garrarix_Vysor", "Counts", "Precio", "")) + ((miDataProd.Rows(0)("Precio" & GetSetting("Garrarix_Vysor", "Counts", "Precio", "")) * miDataIva.Rows(0)("Monto")) / 100)

                                If miDataProd.Rows(0)("EsEmpaque") = False Then
                                    lblPvp.Text = FormatNumber(pre_Final, 2)
                                    lblIva.Text = FormatNumber(miDataProd.Rows(0)("Precio" & GetSetting("Garrarix_Vysor", "Counts", "Precio", "")) * miDataIva.Rows(0)("Monto") / 100, 2) & " (" & FormatNumber(miDataIva.Rows(0)("Monto"), 2) & "%)"
                                    lblTotal.Text = IIf(varEsBdUsd = True, FormatNumber(pre_Final2 * Factor, 2), FormatNumber(pre_Final2, 2))
                                    lblTotalUsd.Text = IIf(varEsBdUsd = True, FormatNumber(pre_Final2, 2), FormatNumber(pre_Final2 / Factor, 2))
                                    lblUnidad.Text = miDataProd.Rows(0)("Unidad").ToString
                                    lblExistencia.Text = FormatNumber(miDataProd.Rows(0)("Existen"), 0)
                                Else

                                    lblPvp.Text = FormatNumber(precio_sin_iva, 2)
                                    lblIva.Text = FormatNumber((precio_sin_iva * miDataIva.Rows(0)("Monto") / 100), 2) & " (" & FormatNumber(miDataIva.Rows(0)("Monto"), 2) & "%)"
                                    lblTotal.Text = IIf(varEsBdUsd = True, FormatNumber((precio_sin_iva + ((precio_sin_iva * miDataIva.Rows(0)("Monto")) / 100)) * Factor, 2), FormatNumber(precio_sin_iva + ((precio_sin_iva * miDataIva.Rows(0)("Monto")) / 100), 2))
                                    lblTotalUsd.Text = IIf(varEsBdUsd = True, FormatNumber(precio_sin_iva + ((precio_sin_iva * miDataIva.Rows(0)("Monto")) / 100), 2), FormatNumber((precio_sin_iva + ((precio_sin_iva * miDataIva.Rows(0)("Monto")) / 100)) / Factor, 2))
                                    lblUnidad.Text = miDataProd.Rows(0)("UndEmpaq").ToString
                                    lblExistencia.Text = FormatNumber((miDataProd.Rows(0)("Existen") * miDataProd.Rows(0)("CantEmpaq")) + miDataProd.Rows(0)("ExUnidad"), 0)
                                End If
                            Else
                                pre_Final2 = miDataProd.Rows(0)("Precio" & GetSetting("Garrarix_Vysor", "Counts", "Precio", ""))
                                If miDataProd.Rows(0)("EsEmpaque") = False Then
                                    lblPvp.Text = FormatNumber(pre_Final, 2)
                                    lblIva.Text = FormatNumber(0, 2) & " (" & FormatNumber(0, 2) & "%)"
                                    lblTotal.Text = IIf(varEsBdUsd = True, FormatNumber(pre_Final2 * Factor, 2), FormatNumber(pre_Final2, 2))
                                    lblTotalUsd.Text = IIf(varEsBdUsd = True, FormatNumber(pre_Final2, 2), FormatNumber(pre_Final2 / Factor, 2))
                                    lblUnidad.Text = miDataProd.Rows(0)("Unidad").ToString
                                    lblExistencia.Text = FormatNumber(miDataProd.Rows(0)("Existen"), 0)
                                Else

                                    lblPvp.Text = FormatNumber(precio_sin_iva, 2)
                                    lblIva.Text = FormatNumber(0, 2) & " (" & FormatNumber(0, 2) & "%)"
                                    lblTotal.Text = IIf(varEsBdUsd = True, FormatNumber(precio_sin_iva * Factor, 2), FormatNumber(precio_sin_iva, 2))
                                    lblTotalUsd.Text = IIf(varEsBdUsd = True, FormatNumber(precio_sin_iva, 2), FormatNumber(precio_sin_iva / Factor, 2))
                                    lblUnidad.Text = miDataProd.Rows(0)("UndEmpaq").ToString
                                    lblExistencia.Text = FormatNumber((miDataProd.Rows(0)("Existen") * miDataProd.Rows(0)("CantEmpaq")) + miDataProd.Rows(0)("ExUnidad"), 0)
                                End If

                            End If
                        Else
                            pre_Final2 = miDataProd.Rows(0)("Precio" & GetSetting("Garrarix_Vysor", "Counts", "Precio", ""))
                            If miDataProd.Rows(0)("EsEmpaque") = False Then
                                lblPvp.Text = FormatNumber(pre_Final, 2)
                                lblIva.Text = FormatNumber(0, 2) & " (" & FormatNumber(0, 2) & "%)"
                                lblTotal.Text = IIf(varEsBdUsd = True, FormatNumber(pre_Final2 * Factor, 2), FormatNumber(pre_Final2, 2))
                                lblTotalUsd.Text = IIf(varEsBdUsd = True, FormatNumber(pre_Final2, 2), FormatNumber(pre_Final2 / Factor, 2))
                                lblUnidad.Text = miDataProd.Rows(0)("Unidad").ToString
                                lblExistencia.Text = FormatNumber(miDataProd.Rows(0)("Existen"), 0)
                            Else

                                lblPvp.Text = FormatNumber(precio_sin_iva, 2)
                                lblIva.Text = FormatNumber(0, 2) & " (" & FormatNumber(0, 2) & "%)"
                                lblTotal.Text = IIf(varEsBdUsd = True, FormatNumber(precio_sin_iva * Factor, 2), FormatNumber(precio_sin_iva, 2))
                                lblTotalUsd.Text = IIf(varEsBdUsd = True, FormatNumber(precio_sin_iva, 2), FormatNumber(precio_sin_iva / Factor, 2))
                                lblUnidad.Text = miDataProd.Rows(0)("UndEmpaq").ToString
                                lblExistencia.Text = FormatNumber((miDataProd.Rows(0)("Existen") * IIf(IsDBNull(miDataProd.Rows(0)("CantEmpaq")) = True, 1, miDataProd.Rows(0)("CantEmpaq"))) + miDataProd.Rows(0)("ExUnidad"), 0)
                            End If
                        End If
                    Else 'EN SAPROD NO TRAJO NADA BUSCO SIN LA LETRA INICIAL
                        ' As a last resort, the text is read as a weighed-item code. Characters 2
                        ' to 7 are taken as the product's Refere and characters 8 to 12 as a
                        ' weight in thousandths. For example, "2123456012505" gives Refere
                        ' "123456" and weight "01250".
                        cod_prod = Mid(txtCodProd.Text, 2, 6)
                        miDataProd = HacerQuery("SELECT * FROM SAPROD WHERE Refere='" & cod_prod.Replace("'", "''") & "' ", CadenaConex)
                        If miDataProd.Rows.Count > 0 Then
                            ' Picture file names on this path are built from the extracted
                            ' reference, not from the product's CodProd.
                            Dim varImagenPng As String = cod_prod & ".png"
                            Dim varImagenJpg As String = cod_prod & ".jpg"
                            Dim varImagenJpeg As String = cod_prod & ".jpeg"

                            If File.Exists(varRutaImagenes & varImagenPng) Then
                                Me.PictureBox3.BackgroundImage = Image.FromFile(varRutaImagenes & varImagenPng)
                                Me.PictureBox3.BackgroundImageLayout = ImageLayout.Zoom
                            ElseIf File.Exists(varRutaImagenes & varImagenJpg) Then
                                Me.PictureBox3.BackgroundImage = Image.FromFile(varRutaImagenes & varImagenJpg)
                                Me.PictureBox3.BackgroundImageLayout = ImageLayout.Zoom
                            ElseIf File.Exists(varRutaImagenes & varImagenJpeg) Then
                                Me.PictureBox3.BackgroundImage = Image.FromFile(varRutaImagenes & varImagenJpeg)
                                Me.PictureBox3.BackgroundImageLayout = ImageLayout.Zoom
                            Else
                                Me.PictureBox3.BackgroundImage = Image.FromFile(varRutaImagenes & "producto-sin-imagen.png")
                                Me.PictureBox3.BackgroundImageLayout = ImageLayout.Zoom
                            End If
                            lblDescripcion.Text = miDataProd.Rows(0)("Descrip").ToString.ToUpper
                            lblDescripcion.ForeColor = Color.Orange
                            ' lblPvp shows the stored price itself, while the totals below use the
                            ' price scaled by the encoded weight.
                            pre_Final = miDataProd.Rows(0)("Precio" & GetSetting("Garrarix_Vysor", "Counts", "Precio", ""))
                            lblPvp.Text = FormatNumber(pre_Final, 2)
                            lblMarca.Text = miDataProd.Rows(0)("Marca").ToString
                            lblUnidad.Text = miDataProd.Rows(0)("Unidad").ToString
                            lblExistencia.Text = FormatNumber(miDataProd.Rows(0)("Existen"), 0)
                            ' CDbl parses the five weight characters. An empty or non-numeric
                            ' slice, such as from a text shorter than eight characters, throws
                            ' InvalidCastException.
                            Dim varValorEnPeso As Double = CDbl(Mid(txtCodProd.Text, 8, 5))

                            ' The weight is in thousandths, so the price is scaled by weight /
                            ' 1000: pre_Final 8 with "01250" gives 8 × 1.25 = 10.
                            precio_pesado = (pre_Final * (varValorEnPeso / 1000))

                            precio_usd_sin_iva = miDataProd.Rows(0)("PrecioU")
                            precio1_usd2 = miDataProd.Rows(0)("PrecioU2")
                            precio1_usd3 = miDataProd.Rows(0)("PrecioU3")
                            If GetSetting("Garrarix_Vysor", "Counts", "Precio", "") = 1 Then
                                precio_sin_iva = precio_usd_sin_iva
                            End If
                            If GetSetting("Garrarix_Vysor", "Counts", "Precio", "") = 2 Then
                                precio_sin_iva = precio1_usd2
                            End If
                            If GetSetting("Garrarix_Vysor", "Counts", "Precio", "") = 3 Then
                                precio_sin_iva = precio1_usd3
                            End If

                            miDataIva = HacerQuery("SELECT * FROM SATAXPRD WHERE CodProd='" & miDataProd.Rows(0)("CodProd") & "' AND EsPorct=1 ", CadenaConex)
                            If miDataIva.Rows.Count > 0 Then
                                If miDataIva.Rows(0)("Monto") > 0 Then
                                    ' Tax is applied to the weighed price, so 10 at 16% gives a
                                    ' total of 11.6, and lblIva shows only the tax amount, 1.60,
                                    ' without the rate.
                                    pre_Final2 = precio_pesado + ((precio_pesado * miDataIva.Rows(0)("Monto")) / 100)
                                    lblTotal.Text = IIf(varEsBdUsd = True, FormatNumber(pre_Final2 * Factor, 2), FormatNumber(pre_Final2, 2))
                                    lblIva.Text = FormatNumber(((precio_pesado * miDataIva.Rows(0)("Monto")) / 100), 2)
                                    ' For a packaged product, the USD label is computed from
                                    ' precio_sin_iva plus tax, with no weight factor, while
                                    ' lblTotal keeps the weighed price.
                                    If miDataProd.Rows(0)("EsEmpaque") = False Then
                                        lblTotalUsd.Text = IIf(varEsBdUsd = True, FormatNumber(pre_Final2, 2), FormatNumber(pre_Final2 / Factor, 2))
                                    Else
                                        lblTotalUsd.Text = IIf(varEsBdUsd = True, FormatNumber(precio_sin_iva + ((precio_sin_iva * miDataIva.Rows(0)("Monto")) / 100), 2), FormatNumber((precio_sin_iva + ((precio_sin_iva * miDataIva.Rows(0)("Monto")) / 100)) / Factor, 2))
                                    End If

                                Else
                                    lblTotal.Text = IIf(varEsBdUsd = True, FormatNumber(precio_pesado * Factor, 2), FormatNumber(precio_pesado, 2))
                                    ' A zero or negative rate, like a missing tax row, labels the
                                    ' item as exempt and totals the weighed price without tax.
                                    lblIva.Text = FormatNumber(0, 2) & " Exento"
                                    If miDataProd.Rows(0)("EsEmpaque") = False Then
                                        lblTotalUsd.Text = IIf(varEsBdUsd = True, FormatNumber(precio_pesado, 2), FormatNumber(precio_pesado / Factor, 2))
                                    Else
                                        lblTotalUsd.Text = IIf(varEsBdUsd = True, FormatNumber(precio_sin_iva, 2), FormatNumber(precio_sin_iva / Factor, 2))
                                    End If
                                End If

                            Else
                                lblTotal.Text = IIf(varEsBdUsd = True, FormatNumber(precio_pesado * Factor, 2), FormatNumber(precio_pesado, 2))
                                lblIva.Text = FormatNumber(0, 2) & " Exento"
                                If miDataProd.Rows(0)("EsEmpaque") = False Then
                                    lblTotalUsd.Text = IIf(varEsBdUsd = True, FormatNumber(precio_pesado, 2), FormatNumber(precio_pesado / Factor, 2))
                                Else
                                    lblTotalUsd.Text = IIf(varEsBdUsd = True, FormatNumber(precio_sin_iva, 2), FormatNumber(precio_sin_iva / Factor, 2))
                                End If
                            End If

                        Else '---No se consigue el producto en el caso de la Refere
                            lblDescripcion.Text = "Producto NO registrado..."
                            lblDescripcion.ForeColor = Color.Red
                            lblPvp.Text = "0,00"
                            lblTotal.Text = "0,00"
                            lblIva.Text = "0,00"
                            lblTotalUsd.Text = "0,00"
                            lblExistencia.Text = ""
                            lblMarca.Text = ""
                            lblUnidad.Text = ""
                            Me.PictureBox3.BackgroundImage = Image.FromFile(varRutaImagenes & "producto-sin-imagen.png")
                            Me.PictureBox3.BackgroundImageLayout = ImageLayout.Zoom
                        End If
                    End If
                End If
            Else
                ' Timer5 is paused while the offline files are read, and is switched back on after
                ' the offline branch ends, whichever way it ends.
                Timer5.Enabled = False

                ' Without the OffLine folder nothing is looked up, and all labels keep the values
                ' from the previous lookup.
                If Directory.Exists(Environment.CurrentDirectory & "\OffLine") = True Then
                    Dim sArchivoProd As String = Environment.CurrentDirectory & "\OffLine\SAPROD.TXT"
                    Dim sArchivoCodBar As String = Environment.CurrentDirectory & "\OffLine\SACODBAR.TXT"
                    Dim sArchivoIva As String = Environment.CurrentDirectory & "\OffLine\SATAXPRD.TXT"
                    ' One spelling of the folder for all four files: Mono's paths are case-sensitive.
                    Dim sArchivoOferta As String = Environment.CurrentDirectory & "\OffLine\OFERTA.TXT"

                    ' All four files must exist. If any one is missing, the lookup stops with a
                    ' message, and the price labels and the picture are left unchanged.
                    If File.Exists(sArchivoProd) = False Or File.Exists(sArchivoCodBar) = False Or File.Exists(sArchivoIva) = False Or File.Exists(sArchivoOferta) = False Then

                        lblDescripcion.Text = "Archivos NO Generados"
                        lblDescripcion.ForeColor = Color.Red
                    Else
                        Dim existe As Integer = 0


                        ' An empty code skips every file read and also the not-registered reset,
                        ' which sits inside this check, so the labels keep their previous values.
                        If txtCodProd.Text <> "" Then
                            ' Each file is read from the start line by line, and the loop stops at
                            ' the first match, so the first matching line in the file wins.
                            Dim MyReaderCodBar As StreamReader = New StreamReader(sArchivoCodBar)

                            Dim sCadenaCodBar As String

                            While MyReaderCodBar.Peek <> -1
                                sCadenaCodBar = MyReaderCodBar.ReadLine()
                                If txtCodProd.Text <> "" And sCadenaCodBar <> "" Then
                                    ' SACODBAR.TXT lines are split on ";" and field 1 is compared
                                    ' to the scanned text; field 0 is the product code it leads
                                    ' to. A non-empty line with no ";" throws
                                    ' IndexOutOfRangeException.
                                    Dim arrCodBarra() As String = sCadenaCodBar.Split(";")
                                    If txtCodProd.Text = arrCodBarra(1) Then
                                        existe = 1

                                        cod_prod = arrCodBarra(0)
                                        Exit While
                                    End If
                                End If
                            End While
                            MyReaderCodBar.Close()

                            ' A scanned text that is not in the barcode file is taken as the
                            ' product code itself, as in the online path.
                            If existe = 0 Then
                                cod_prod = txtCodProd.Text
                            End If

                            existe = 0
                            Dim MyReaderProd As StreamReader = New StreamReader(sArchivoProd)

                            Dim sCadenaProd As String

                            While MyReaderProd.Peek <> -1
                                sCadenaProd = MyReaderProd.ReadLine()
                                If cod_prod <> "" And sCadenaProd <> "" Then
                                    ' SAPROD.TXT fields are 0 product code, 1 description and 2 to
                                    ' 4 the three prices, and the Precio setting picks which price
                                    ' becomes pre_Final. Assigning the text to a Double follows
                                    ' the current culture's decimal mark.
                                    Dim arrProd() As String = sCadenaProd.Split(";")
                                    If cod_prod = arrProd(0) Then
                                        existe = 1
                                        Dim varMontoPrecio As Double = 0
                                        Dim varMontoPrecio2 As Double = 0
                                        Dim varMontoPrecio3 As Double = 0
                                        lblDescripcion.Text = arrProd(1).ToUpper
                                        lblDescripcion.ForeColor = Color.Orange
                                        varMontoPrecio = arrProd(2)
                                        varMontoPrecio2 = arrProd(3)
                                        varMontoPrecio3 = arrProd(4)
                                        If GetSetting("Garrarix_Vysor", "Counts", "Precio", "") = 1 Then
                                            pre_Final = varMontoPrecio
                                        End If
                                        If GetSetting("Garrarix_Vysor", "Counts", "Precio", "") = 2 Then
                                            pre_Final = varMontoPrecio2
                                        End If
                                        If GetSetting("Garrarix_Vysor", "Counts", "Precio", "") = 3 Then
                                            pre_Final = varMontoPrecio3
                                        End If
                                        Exit While
                                    End If
                                End If
                            End While
                            MyReaderProd.Close()

                            ' Only a product found in SAPROD.TXT goes on to the tax, offer and
                            ' picture steps; otherwise the not-registered reset below runs.
                            If existe = 1 Then
                                existe = 0

                                Dim MyReaderIva As StreamReader = New StreamReader(sArchivoIva)
                                Dim sCadenaIva As String
                                ' vmonto_iva stays 0 when no tax line matches, so the tax label
                                ' then shows 0% and a zero amount.
                                Dim vmonto_iva As Double = 0
                                While MyReaderIva.Peek <> -1
                                    sCadenaIva = MyReaderIva.ReadLine()

                                    If cod_prod <> "" Then
                                        ' As in the other files, field 0 holds the product code.
                                        ' The percentage is taken from field 2 of the first
                                        ' matching line.
                                        Dim arrIva() As String = sCadenaIva.Split(";")
                                        If arrIva(0) = cod_prod Then
                                            existe = 1
                                            vmonto_iva = arrIva(2)
                                            If vmonto_iva > 0 Then
                                                pre_Final2 = pre_Final + ((pre_Final * vmonto_iva) / 100)
                                            Else
                                                pre_Final2 = pre_Final

                                            End If
                                            Exit While
                                        Else
                                            ' Each non-matching line resets pre_Final2 to the
                                            ' untaxed price, so when the file has lines but none
                                            ' matches, the total equals pre_Final.
                                            pre_Final2 = pre_Final
                                        End If
                                    End If

                                End While
                                MyReaderIva.Close()

                                ' OFERTA.TXT fields are 0 code, 1 and 2 the range, 3 amount and 4
                                ' expiry date. The first line whose code matches is used, and the
                                ' panel is shown only when that date, parsed by CDate in the
                                ' current culture, is later than now.
                                Dim MyReaderOferta As StreamReader = New StreamReader(sArchivoOferta)
                                Dim sCadenaOferta As String = ""
                                Dim varmontoOfer As Double = 0
                                While MyReaderOferta.Peek <> -1
                                    sCadenaOferta = MyReaderOferta.ReadLine()
                                    If cod_prod <> "" And sCadenaOferta <> "" Then
                                        Dim arrOferta() As String = sCadenaOferta.Split(";")

                                        ' Offers are matched against the scanned text itself, not
                                        ' against the product code found through the barcode file.
                                        If txtCodProd.Text = arrOferta(0) Then
                                            existe = 1

                                            varmontoOfer = arrOferta(3)
                                            If CDate(arrOferta(4)) > Date.Now Then
                                                Me.panelOferta.Visible = True
                                                Me.lblOferta.Text = "De " & FormatNumber(arrOferta(1), 0) & " A " & FormatNumber(arrOferta(2), 0)
                                                Me.lblPrecioOferta.Text = "$ " & IIf(varEsBdUsd = True, FormatNumber(varmontoOfer, 2), FormatNumber(varmontoOfer / Factor, 2))
                                            End If
                                            Exit While
                                        End If
                                    End If
                                End While
                                MyReaderOferta.Close()


                                ' Picture selection repeats the online barcode branch, including
                                ' the placeholder substitution when no picture folder is
                                ' configured.
                                Dim varImagenPng As String = cod_prod & ".png"
                                Dim varImagenJpg As String = cod_prod & ".jpg"
                                Dim varImagenJpeg As String = cod_prod & ".jpeg"

                                If rutaImagenes = "" Then
                                    varImagenPng = "producto-sin-imagen.png"
                                End If

                                If File.Exists(varRutaImagenes & varImagenPng) Then
                                    Me.PictureBox3.BackgroundImage = Image.FromFile(varRutaImagenes & varImagenPng)
                                    Me.PictureBox3.BackgroundImageLayout = ImageLayout.Zoom
                                ElseIf File.Exists(varRutaImagenes & varImagenJpg) Then
                                    Me.PictureBox3.BackgroundImage = Image.FromFile(varRutaImagenes & varImagenJpg)
                                    Me.PictureBox3.BackgroundImageLayout = ImageLayout.Zoom
                                ElseIf File.Exists(varRutaImagenes & varImagenJpeg) Then
                                    Me.PictureBox3.BackgroundImage = Image.FromFile(varRutaImagenes & varImagenJpeg)
                                    Me.PictureBox3.BackgroundImageLayout = ImageLayout.Zoom
                                Else
                                    Me.PictureBox3.BackgroundImage = Image.FromFile(varRutaImagenes & "producto-sin-imagen.png")
                                    Me.PictureBox3.BackgroundImageLayout = ImageLayout.Zoom
                                End If


                                Me.lblPvp.Text = FormatNumber(pre_Final, 2)


                                ' Offline, the tax label puts the rate before the amount:
                                ' pre_Final 10 at 16% shows the rate 16 and then the amount 1.60,
                                ' both with two decimals.
                                Me.lblIva.Text = "(" & FormatNumber(vmonto_iva, 2) & "%) " & FormatNumber((pre_Final * vmonto_iva) / 100, 2)


                                Me.lblTotal.Text = IIf(varEsBdUsd = True, FormatNumber(pre_Final2 * Factor, 2), FormatNumber(pre_Final2, 2))
                                Me.lblTotalUsd.Text = IIf(varEsBdUsd = True, FormatNumber(pre_Final2, 2), FormatNumber(pre_Final2 / Factor, 2))

                            Else
                                lblDescripcion.Text = "Producto NO registrado..."
                                lblDescripcion.ForeColor = Color.Red
                                lblPvp.Text = "0,00"
                                lblTotal.Text = "0,00"
                                lblIva.Text = "0,00"
                                lblTotalUsd.Text = "0,00"
                                lblExistencia.Text = ""
                                lblMarca.Text = ""
                                lblUnidad.Text = ""
                                Me.PictureBox3.BackgroundImage = Image.FromFile(varRutaImagenes & "producto-sin-imagen.png")
                                Me.PictureBox3.BackgroundImageLayout = ImageLayout.Zoom
                            End If
                        End If

                    End If
                End If
                Timer5.Enabled = True
            End If
            ' The picture that this lookup replaced is let go.
            If imagenAnterior IsNot Me.PictureBox3.BackgroundImage Then imagenAnterior.Dispose()
            ' Selecting the text and returning focus lets the next scan overwrite the code just
            ' looked up instead of being appended to it.
            txtCodProd.SelectAll()
            txtCodProd.Focus()
        End If
    End Sub

End Class
