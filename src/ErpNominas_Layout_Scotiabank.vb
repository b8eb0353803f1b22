' Generates a bank payroll layout as a fixed-width text file from the rows of this form's grid.
' The form loads with default selections and grid styling. The user picks an output path through
' the save dialog. The report button checks the contract number and path, then writes two header
' records, one 370-character detail record per grid row built by RegistroCadenaScotiaBank, and two
' trailer records. The last grid row is not written as a detail; its amount becomes the trailer
' total, and the shared counter glb_contador walks the rows and then points at that last row.
Imports System.IO
Imports System.Text

Public Class ErpNominas_Layout_Scotiabank

    ''' <summary>
    ''' Centers the named columns, right-aligns the amount column, and sets the shared cell font and
    ''' selection colors. A column name not present in the grid raises an error that jumps to L0, so
    ''' the styling lines after it are skipped and a message box reports the error.
    ''' </summary>
    Private Sub FormateaGrid()
        On Error GoTo L0
        Me.Grid.Columns.Item("ColCveEmpleado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns.Item("ColTA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns.Item("ColTRD").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns.Item("ColPlazaPagpoSBI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns.Item("ColPais").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns.Item("ColCuentaAbono").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns.Item("ColSucursalPagoSBI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns.Item("ColReferenciaPago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns.Item("ColDiasVigencia").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns.Item("ColPlazaCuentaBanco").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns.Item("ColImporte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Grid.Columns.Item("ColCSR").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns.Item("ColClaveCambioInstruccion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns.Item("ColCodigoStatusCambioInstruccion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns.Item("ColFechaDePago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns.Item("ColPlazaPagoVent").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.Grid.Columns.Item("ColSucursalPago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Grid.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)
        Grid.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Grid.DefaultCellStyle.SelectionForeColor = Color.Black
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al formatear grid")
    End Sub
    Private Sub ErpNominas_Layout_ScotiaBank_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.DoubleBuffered = True
        ' Each combo starts at its first item, so the header and detail fields built from their
        ' Text begin with a value.
        TxtNumeroContrato.SelectedIndex = 0
        FormateaGrid()
        ' The application date cannot be set earlier than today, and every detail record takes its
        ' date from this picker.
        dpFechaAplicacion.MinDate = Date.Today

        cboConceptoPagos.SelectedIndex = 0
        cboTipoArchivo.SelectedIndex = 0
        cboNumeroArchivo.SelectedIndex = 0
        CboMoneda.SelectedIndex = 0

        ' The progress bar is shown full.
        Barra.Value = Barra.Maximum
    End Sub

    Private Sub ErpNominas_Layout_ScotiaBank_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Resize errors are ignored. The grid takes the form height minus the action frame and a
        ' fixed 42-pixel margin.
        On Error Resume Next
        Grid.Height = Me.Height - Me.FrameAcciones.Height - 42
    End Sub

    ''' <summary>
    ''' Writes the layout file. It validates input, confirms any overwrite, then writes header,
    ''' detail and trailer lines in that order and closes the form on success. Any exception inside
    ''' the Try shows the exception text and closes the writer if it was created.
    ''' </summary>
    Private Sub BtnReporte_Click(sender As Object, e As EventArgs) Handles BtnReporte.Click
        Dim Aut As Stream
        Dim Dest As StreamWriter = Nothing
        glb_contador = 0

        ' The contract number must be exactly five characters after trimming and must be numeric.
        ' For example, "01234" passes, while "1234" and "12A45" are rejected.
        If Len(Trim(TxtNumeroContrato.Text)) <> 5 Or IsNumeric(TxtNumeroContrato.Text) = False Then
            MsgBox("Verifica que el codigo del cliente sea correcto, este numero" & Chr(13) &
                   "de cliente debe ser proporcionado por el ejecutivo del banco" & Chr(13) &
                   "y debe ser un valor numerico de 5 posiciones", MsgBoxStyle.Information, "Nombre o ruta del archivo incorrecto")
            Exit Sub
        End If

        If Len(Trim(txtNombreLayout.Text)) <= 0 Then
            MsgBox("Debes seleccionar el nombre y ruta para guardar el archivo", MsgBoxStyle.Information, "Nombre o ruta del archivo incorrecto")
            Exit Sub
        End If

        Try
            Dim MiArchivo = Trim(txtNombreLayout.Text)

            ' The existing file is deleted only after the user confirms; answering No leaves it
            ' untouched and stops.
            If File.Exists(MiArchivo) = True Then
                If MsgBox("El archivo a generar ya existe en la ruta seleccionada," & Chr(13) &
                  "Si continuas se sobre escribira el archivo actual, esta" & Chr(13) &
                  "accion no se podra cancelar, ¿Deseas remplazar el archivo? ", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Sobre escribir el archivo existente") = MsgBoxResult.Yes Then
                    File.Delete(MiArchivo)
                Else
                    Exit Sub
                End If
            End If

            Me.Cursor = Cursors.WaitCursor
            Aut = File.Create(MiArchivo)
            ' Windows-1252, the ANSI code page, with no byte-order mark: each character, accented
            ' ones included, takes one byte, so the fixed field widths are also byte positions.
            Dest = New StreamWriter(Aut, Encoding.GetEncoding(1252))
            glb_contador = 0
            Dim xGUID = ""

            ' Header A holds the record type, five contract digits, the file number zero-padded to
            ' two, a run of zeros and space filler. With a five-digit contract it totals 370
            ' characters, the same width as a detail record.
            Dest.WriteLine("EEHA" & Mid$(TxtNumeroContrato.Text, 1, 5) & Mid$(Trim(cboNumeroArchivo.Text.PadLeft(2, "0")), 1, 2) & "000000000000000000000000000" & xGUID.PadRight(332, " "))
            ' Header B holds the currency padded to two, zeros, up to 11 characters of the charge
            ' account, the contract zero-padded to 10 (for example "12345" becomes "0000012345"),
            ' zeros and space filler. With an 11-character account it also totals 370.
            Dest.WriteLine("EEHB" & Mid$(CboMoneda.Text.PadLeft(2, "0"), 1, 2) & "0000" & Mid$(Trim(TxtCuentaCargo.Text), 1, 11) & Trim(TxtNumeroContrato.Text.PadLeft(10, "0")) & "000" & xGUID.PadRight(336, " "))

            If Grid.Rows.Count <> 0 Then
                ' Rows 0 through Count-2 are written as details, and the final row is held back
                ' for the trailer. With 11 rows, indices 0 to 9 are written and the loop leaves
                ' glb_contador at 10.
                While glb_contador <= Grid.Rows.Count - 2
                    Dest.WriteLine(RegistroCadenaScotiaBank(Grid, glb_contador))
                    glb_contador = glb_contador + 1
                End While
            End If

            ' Counts the detail records, excluding the final row; 11 rows give 10, which is
            ' written as "0000010".
            Dim xTotalRegistros = Grid.Rows.Count - 1
            ' The trailer total is read from the final row's amount cell, which glb_contador now
            ' indexes.
            Dim xImporte = FormatNumber(Grid.Rows(glb_contador).Cells("ColImporte").Value, 2)
            ' Separators are stripped to leave the amount in cents. Under comma grouping and dot
            ' decimals, 1234.5 formats as "1,234.50", becomes "123450", and is then zero-padded to
            ' 17 digits.
            xImporte = Replace(xImporte, ",", "")
            xImporte = Replace(xImporte, ".", "")
            xImporte = xImporte.PadLeft(17, "0")

            ' The two trailer records carry the same count and total and differ only in their type
            ' prefix.
            Dest.WriteLine("EETB" & xTotalRegistros.ToString.PadLeft(7, "0") & xImporte & "000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000" & xGUID.PadRight(123, " "))
            Dest.WriteLine("EETA" & xTotalRegistros.ToString.PadLeft(7, "0") & xImporte & "000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000" & xGUID.PadRight(123, " "))

            ' Closing the writer flushes the buffered lines to the file before the success message
            ' appears.
            Dest.Close()
            Me.Cursor = Cursors.Default
            MsgBox("El archivo con el layout de nomina fue generado correctamente", MsgBoxStyle.Information, "Archivo de nomina creado correctamente")
            Me.Close()
        Catch eEndExc As Exception
            MsgBox("Error al guardar la informacion en el archivo, Verifica datos" & eEndExc.ToString, MsgBoxStyle.Critical, Application.ProductName)
            ' Dest is still Nothing if the exception came before the writer was created, so it is
            ' closed only when it exists.
            If Dest IsNot Nothing Then Dest.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Builds one detail line from row Contador as a sequence of fixed-width fields whose widths
    ''' add up to 370. Most fields are converted to text, padded, then cut with Mid$ to exactly
    ''' their width, so long values are truncated and short ones filled. The currency and
    ''' application date come from form controls, so they are identical on every row.
    ''' </summary>
    Private Function RegistroCadenaScotiaBank(ByVal Grid As DataGridView, ByVal Contador As Integer) As String
        Dim vstCadena As String = ""

        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColTA").Value, 1, 2)

        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColTRD").Value, 1, 2)

        ' Tipo de movimiento 
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColTipoMovimiento").Value, 1, 2)

        ' Moneda
        vstCadena = vstCadena + Mid$(CboMoneda.Text, 1, 2)

        ' Importe 
        Dim xImporte = FormatNumber(Grid.Rows(Contador).Cells("ColImporte").Value, 2)
        ' Converts the amount to cents with no separators and zero-pads it to 15. Under dot
        ' decimals, 850 becomes "850.00", then "85000", then "000000000085000".
        xImporte = Replace(xImporte, ",", "")
        xImporte = Replace(xImporte, ".", "")
        xImporte = xImporte.PadLeft(15, "0")
        ' After the amount come the date as yyyyMMdd and the row's own fields. The account number
        ' and days of validity are padded with zeros on the left; the other fields are padded on
        ' the right with spaces or zeros.
        vstCadena = vstCadena + xImporte

        ' Fecha aplicacion
        vstCadena = vstCadena + Format(dpFechaAplicacion.Value, "yyyyMMdd")

        ' ServicioConcepto
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColServicioConcepto").Value, 1, 2)

        ' Referencia numerica
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColCveEmpleado").Value.ToString.PadRight(20, " "), 1, 20)

        ' RFC
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColRfc").Value.ToString.PadRight(13, " "), 1, 13)

        ' Nombre
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColNombreTrabajador").Value.ToString.PadRight(40, " "), 1, 40)

        ' Referencia alfanumerica
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColReferenciaPago").Value.ToString.PadRight(16, " "), 1, 16)

        'Plaza del Pago   (Plaza de Scotiabank )
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColPlazaPagpoSBI").Value.ToString.PadRight(5, " "), 1, 5)

        ' Sucursal del pago (Sucursal de Scotiabank)
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColSucursalPagoSBI").Value.ToString.PadRight(5, " "), 1, 5)

        ' Numero de cuenta
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColCuentaAbono").Value.ToString.PadLeft(20, "0"), 1, 20)

        ' Pais
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColPais").Value.ToString.PadRight(5, "0"), 1, 5)

        ' Ciudad
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColCiudad").Value.ToString.PadRight(40, " "), 1, 40)

        ' Tipo de cuenta
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColTipoCuentaDet").Value.ToString.PadRight(1, " "), 1, 1)

        'Digito de intercambio
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColDigitoIntercambio").Value.ToString.PadRight(1, " "), 1, 1)

        'Plaza de la cuenta del banco
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColPlazaCuentaBanco").Value.ToString.PadRight(5, "0"), 1, 5)

        ' Banco Emisor
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColBancoEmisor").Value.ToString.PadRight(3, " "), 1, 3)

        'Banco receptor
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColBancoReceptor").Value.ToString.PadRight(3, " "), 1, 3)

        ' Dias de vigencia
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColDiasVigencia").Value.ToString.PadLeft(3, "0"), 1, 3)

        'Concepto del pago
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColConceptoDelPago").Value.ToString.PadRight(50, " "), 1, 50)

        ' Opcional 1
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColOpcional1").Value.ToString.PadRight(20, " "), 1, 20)

        'Opcional 2
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColOpcional2").Value.ToString.PadRight(20, " "), 1, 20)

        'Opcional 3
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColOpcional3").Value.ToString.PadRight(20, " "), 1, 20)

        'Codigo Sub Rechazo
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColCSR").Value.ToString.PadRight(3, " "), 1, 3)

        ' Clave de cambio de instruccion
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColClaveCambioInstruccion").Value.ToString.PadRight(1, " "), 1, 1)

        ' Codigo de status del cambio de instruccion
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColCodigoStatusCambioInstruccion").Value.ToString.PadRight(3, " "), 1, 3)

        ' Fecha de Pago Ventanilla
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColFechaDePago").Value.ToString.PadRight(8, "0"), 1, 8)

        ' Plaza del Pago Ventanilla
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColPlazaPagoVent").Value.ToString.PadRight(5, "0"), 1, 5)

        ' Sucursal Pago
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColSucursalPago").Value.ToString.PadRight(5, "0"), 1, 5)

        ' Folio Único de Ventanilla
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColFolioUnico").Value.ToString.PadRight(16, " "), 1, 16)

        ' A six-character filler field closes the record at 370 characters.
        vstCadena = vstCadena + Mid$(Grid.Rows(Contador).Cells("ColFiller").Value.ToString.PadRight(6, " "), 1, 6)

        Return vstCadena
    End Function
    ''' <summary>
    ''' Builds a record from string arguments. Each argument is passed through Formato with its
    ''' width (9, 16, 2, 20, 40, 3, 3) and concatenated in parameter order, except Importe, which is
    ''' appended exactly as given.
    ''' </summary>
    Private Function RegistroCadena(ByVal Folio As String, ByVal RFC As String, ByVal TipoCuenta As String, ByVal NumeroDeCuenta As String, ByVal Importe As String, ByVal Nombre As String, ByVal BancoDestino As String, ByVal PlazaDestino As String) As String
        Folio = Formato(Folio, 9)
        ' Any spaces that Formato leaves in the folio are turned into zeros.
        Folio = Replace(Folio, " ", "0")
        RFC = Formato(RFC, 16)
        TipoCuenta = Formato(TipoCuenta, 2)
        NumeroDeCuenta = Formato(NumeroDeCuenta, 20)
        Importe = Importe
        Nombre = Formato(Trim(Nombre), 40)
        BancoDestino = Formato(BancoDestino, 3)
        PlazaDestino = Formato(PlazaDestino, 3)

        Dim vstCadena As String = ""

        'Folio
        vstCadena = vstCadena + Folio

        'RFC 
        vstCadena = vstCadena + RFC

        'Tipo de Cuenta
        vstCadena = vstCadena + TipoCuenta

        'Numero de Cuenta
        vstCadena = vstCadena + NumeroDeCuenta

        'Importe
        vstCadena = vstCadena + Importe

        'Nombre / Razon Social
        vstCadena = vstCadena + Nombre

        'Banco Destino
        vstCadena = vstCadena + BancoDestino

        'Plaza Destino
        vstCadena = vstCadena + PlazaDestino

        Return vstCadena
    End Function
    ''' <summary>
    ''' Sets up the save dialog with a text-file filter, a starting directory and a default name
    ''' built from today's date as day-month-year. It then copies the chosen path into
    ''' txtNombreLayout, which the report button reads.
    ''' </summary>
    Private Sub BtnBuscaArchivo_Click(sender As Object, e As EventArgs) Handles btnBuscaArchivo.Click
        Dialogo.Title = "Escribe el nombre para guardar el LAYOUT de nomina solicitado "
        Dialogo.InitialDirectory = "C:\CalvoLio\"
        Dialogo.ValidateNames = True
        Dialogo.CheckPathExists = True
        Dialogo.FileName = "Nomina-" & Format(Date.Today, "dd-MM-yyyy") & ".txt"
        Dialogo.DefaultExt = ".txt"
        Dialogo.Filter = "Archivos de Texto |*.txt"
        Dialogo.ShowDialog()

        ' After Cancel, FileName still holds the default name, which has no folder separator, so no
        ' path is taken. A confirmed save returns a full path.
        If InStr(1, Dialogo.FileName, Path.DirectorySeparatorChar, CompareMethod.Text) <= 0 Then
            Dialogo.FileName = ""
            Exit Sub
        Else
            txtNombreLayout.Text = Trim(Dialogo.FileName)
        End If
    End Sub
    ''' <summary>
    ''' Clicking the empty path box opens the same dialog; once a path is present, clicks do
    ''' nothing.
    ''' </summary>
    Private Sub TxtNombreLibro_Click(sender As Object, e As EventArgs) Handles txtNombreLayout.Click
        If Len(txtNombreLayout.Text) = 0 Then
            BtnBuscaArchivo_Click(sender, e)
        End If
    End Sub
    Private Sub CmdSalir_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    Private Sub TxtNumeroContrato_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TxtNumeroContrato.SelectedIndexChanged

    End Sub
End Class
