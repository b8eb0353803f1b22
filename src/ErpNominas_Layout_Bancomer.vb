' Builds a bank payroll transfer file from the rows of a grid, writing one fixed-width text record
' per employee. The user picks a target path through a save dialog, either from the button or by
' clicking the empty path box. The report button reads each row, turns the amount into a
' zero-padded digit string, and passes all fields to RegistroCadena, which pads them and joins
' them into one line. Loading the form sets up the grid's alignment and colors, and resizing keeps
' the grid above the actions frame.
Imports System.IO

Public Class ErpNominas_Layout_Bancomer
    Private Sub FormateaGrid()
        ' If any named column is missing, the remaining styling is skipped and the error text is
        ' shown.
        On Error GoTo L0

        Grid.Columns("ColFolio").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColNumeroCuenta").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColBancoDestino").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColPlaza").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColTipoCuenta").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColConsecutivo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.Columns("ColImporte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)
        Grid.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Grid.DefaultCellStyle.SelectionForeColor = Color.Black

        Exit Sub
L0:
        MsgBox(Err.Description, 0 + 16 + 0, "Error al formatear grid")
    End Sub
    ''' <summary>
    ''' Refuses to run without a path and never overwrites an existing file. It shows an error,
    ''' closes the form on success, and keeps it open on failure.
    ''' </summary>
    Private Sub BtnReporte_Click(sender As Object, e As System.EventArgs) Handles BtnReporte.Click
        Dim fstream As System.IO.Stream
        Dim fstreamw As System.IO.StreamWriter = Nothing
        Dim NombreDeArchivo As String
        Dim Folio As String
        Dim RFC As String
        Dim TipoCuenta As String
        Dim NumeroCuenta As String
        Dim Importe As String
        Dim Nombre As String
        Dim BancoDestino As String
        Dim PlazaDestino As String


        If Len(Trim(TxtNombreLayout.Text)) <= 0 Then
            MsgBox("Debes seleccionar la ruta donde se guardara el archivo", 0 + 64 + 0, "El nombre de archivo a generar es incorrecto")
            Exit Sub
        Else
            Try
                Me.Cursor = Cursors.WaitCursor
                NombreDeArchivo = Trim(TxtNombreLayout.Text)
                ' An existing file stops the export before File.Create, so the file keeps its
                ' contents.
                If File.Exists(NombreDeArchivo) = True Then
                    MsgBox("El archivo que vas a generar ya existe en la ruta" & Chr(13) & "seleccionada, debes verifica el nombre del archivo", 0 + 16 + 0, "El archivo ya existe en la ruta especificada")
                    fstream = File.Open(NombreDeArchivo, FileMode.Open)
                    fstream.Close()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                fstream = File.Create(NombreDeArchivo)
                ' Windows-1252, the ANSI code page, with no byte-order mark, so accented names are
                ' written as one byte each.
                fstreamw = New StreamWriter(fstream, System.Text.Encoding.GetEncoding(1252))

                ' glb_contador is declared outside this class and is reset here because it serves
                ' as the row index.
                glb_contador = 0
                If Grid.Rows.Count <> 0 Then
                    ' The loop stops at Count - 2, so the grid's last row is never exported. With
                    ' a single row, the file is created empty.
                    Do While glb_contador <= Grid.Rows.Count - 2
                        ' A cell whose Value is Nothing throws here, and the Catch below reports
                        ' it.
                        Folio = Trim(Grid.Rows(glb_contador).Cells("ColFolio").Value.ToString)
                        RFC = Trim(Grid.Rows(glb_contador).Cells("ColRFC").Value.ToString)
                        TipoCuenta = Trim(Grid.Rows(glb_contador).Cells("ColTipoCuenta").Value.ToString)
                        NumeroCuenta = Trim(Grid.Rows(glb_contador).Cells("ColNumeroCuenta").Value.ToString)
                        ' CDbl and FormatNumber follow the current culture. With comma grouping
                        ' and a dot decimal, 1234.567 becomes "1,234.57", and the two Replace
                        ' calls then leave "123457", the amount in cents.
                        Importe = FormatNumber(CDbl(Trim(Grid.Rows(glb_contador).Cells("ColImporte").Value.ToString)), 2)
                        Importe = Replace(Importe, ",", "")
                        Importe = Replace(Importe, ".", "")
                        ' Prefixes Formato's result for width 15 minus the digit count (9 for
                        ' "123457"). Its spaces then become zeros, so the amount fills the
                        ' record's amount field.
                        Importe = Formato("", 15 - Len(Importe)) + Importe
                        Importe = Replace(Importe, " ", "0")
                        Nombre = Trim(Grid.Rows(glb_contador).Cells("ColNombreEmpleado").Value.ToString)
                        BancoDestino = Trim(Grid.Rows(glb_contador).Cells("ColBancoDestino").Value.ToString)
                        PlazaDestino = Trim(Grid.Rows(glb_contador).Cells("ColPlaza").Value.ToString)

                        fstreamw.WriteLine(RegistroCadena(Trim(Folio), Trim(RFC), _
                                           Trim(TipoCuenta), _
                                           Trim(NumeroCuenta), _
                                           Trim(Importe), _
                                           Trim(Nombre), _
                                           Trim(BancoDestino), _
                                           Trim(PlazaDestino)))
                        glb_contador = glb_contador + 1
                    Loop
                End If
                '
                fstreamw.Close()
                Me.Cursor = Cursors.Default

                MsgBox("El archivo con el layout de nomina fue generado correctamente", 0 + 64 + 0, "Archivo de layout de nomina creado Correctamente")

                Me.Close()
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MsgBox("Error al guardar la informacion en el archivo," & Chr(13) & " Verifica que la Informacion Sea Correcta " & ex.ToString, 16, Application.ProductName)
                If fstreamw IsNot Nothing Then
                    fstreamw.Close()
                End If
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Produces one record in a fixed field order. The widths 9, 16, 2, 20, 40, 3 and 3, plus the
    ''' 15-character amount, add up to 108 characters.
    ''' </summary>
    Private Function RegistroCadena(Folio As String, _
                                    RFC As String, _
                                    TipoCuenta As String, _
                                    NumeroDeCuenta As String, _
                                    Importe As String, _
                                    Nombre As String, _
                                    BancoDestino As String, _
                                    PlazaDestino As String) As String

        ' The folio is the only field other than the amount whose blanks become zeros. The RFC,
        ' account, name, bank and plaza keep their spaces.
        Folio = Formato(Folio, 9)
        Folio = Replace(Folio, " ", "0") 'Para el banco todos los espacios deben ser ceros
        RFC = Formato(RFC, 16)
        TipoCuenta = Formato(TipoCuenta, 2)
        NumeroDeCuenta = Formato(NumeroDeCuenta, 20)
        ' The amount arrives already zero-padded from BtnReporte_Click, so it is used as given.
        Importe = Importe
        Nombre = Formato(Trim(Nombre), 40)
        BancoDestino = Formato(BancoDestino, 3)
        PlazaDestino = Formato(PlazaDestino, 3)

        RegistroCadena = ""
        RegistroCadena = RegistroCadena & Folio & RFC & TipoCuenta
        RegistroCadena = RegistroCadena & NumeroDeCuenta & Importe
        RegistroCadena = RegistroCadena & Nombre & BancoDestino & PlazaDestino

    End Function
    Private Sub ErpLayoutNominaBancomer_Load(sender As Object, e As EventArgs) Handles Me.Load
        On Error GoTo L0
        ' Double buffering limits redraw flicker while the grid is resized in SizeChanged.
        DoubleBuffered = True
        FormateaGrid()
        Exit Sub
L0:
        MsgBox(Err.Description, 0 + 16 + 0, "Errro al cargar los valores iniciales")
    End Sub
    Private Sub ErpNominas_Layout_Bancomer_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        ' Errors are ignored, such as a negative height when the form is shrunk very small. For
        ' example, a 600-pixel form with an 80-pixel frame gives the grid 480 pixels.
        Grid.Height = Me.Height - FrameAcciones.Height - 40
    End Sub

    Private Sub BtnBuscaArchivo_Click(sender As Object, e As EventArgs) Handles btnBuscaArchivo.Click
        Dialogo.Title = "Escribe el nombre para guardar el LAYOUT de nomina solicitado "
        ' Starts in a folder on C: named after the product.
        Dialogo.InitialDirectory = "C:\" & Trim(My.Application.Info.ProductName) & "\"
        Dialogo.ValidateNames = True
        Dialogo.CheckPathExists = True
        ' Suggests a name carrying today's date, such as Nomina-05-03-2024.txt. That suggestion
        ' has no folder, which the check below relies on.
        Dialogo.FileName = "Nomina-" & Format(Date.Today, "dd-MM-yyyy") & ".txt"
        Dialogo.DefaultExt = ".txt"
        Dialogo.Filter = "Archivos de Texto |*.txt"
        Dialogo.ShowDialog()
        ' A cancelled dialog keeps the suggested name, which has no folder, so a name without the
        ' system's folder separator is treated as no selection.
        If InStr(1, Dialogo.FileName, Path.DirectorySeparatorChar, CompareMethod.Text) <= 0 Then
            Dialogo.FileName = ""
            Exit Sub
        End If

        ' Only a name that contains a folder reaches the text box that BtnReporte_Click reads.
        TxtNombreLayout.Text = Trim(Dialogo.FileName)
    End Sub

    Private Sub TxtNombreLayout_Click(sender As Object, e As EventArgs) Handles TxtNombreLayout.Click
        ' Clicking the box opens the dialog only while it is empty, so an already chosen path can
        ' still be edited by hand.
        If Len(TxtNombreLayout.Text) = 0 Then
            BtnBuscaArchivo_Click(sender, e)
        End If
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
End Class
