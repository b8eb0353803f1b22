' Part of the Excel stand-in (Microsoft.Office.Interop.Excel): writes a workbook kept in memory to an
' .xlsx with EPPlus 4.5.3.3 (values, formulas, the formats in the order they were set, tables,
' conditional formats, links, frozen panes, the active sheet) and reads one back (values and
' formulas; .csv / .txt are read as comma / tab separated text).
Imports System.Drawing
Imports System.IO
Imports System.Runtime.InteropServices
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports OfficeOpenXml.Table

Namespace Global.Microsoft.Office.Interop.Excel

    Friend Module Xlsx

        Friend Sub Escribir(ByVal libro As Workbook, ByVal ruta As String)
            Using p As New ExcelPackage()
                For Each h In libro.Hojas
                    EscribirHoja(p.Workbook.Worksheets.Add(h.Name), h)
                Next
                If libro.HojaActiva IsNot Nothing Then
                    Dim i = libro.Hojas.IndexOf(libro.HojaActiva)
                    p.Workbook.View.ActiveTab = i
                    For Each ws In p.Workbook.Worksheets
                        ws.View.TabSelected = (ws.Index - p.Workbook.Worksheets.First().Index = i)
                    Next
                End If
                Dim carpeta = Path.GetDirectoryName(ruta)
                If carpeta <> "" Then Directory.CreateDirectory(carpeta)
                ' The folder is created when it is missing. Excel's SaveAs does not create folders
                ' and fails on a path whose folder does not exist.
                File.WriteAllBytes(ruta, p.GetAsByteArray())
            End Using
        End Sub

        Private Sub EscribirHoja(ByVal ws As ExcelWorksheet, ByVal h As Worksheet)
            Dim usado = h.Usado()
            For Each kv In h.Celdas
                Dim f = CInt(kv.Key \ (Worksheet.MaxCol + 1)), c = CInt(kv.Key Mod (Worksheet.MaxCol + 1))
                Dim cel = ws.Cells(f, c)
                If kv.Value.Formula IsNot Nothing Then
                    cel.Formula = kv.Value.Formula.Substring(1)
                Else
                    cel.Value = kv.Value.Valor
                    If TypeOf kv.Value.Valor Is Date AndAlso h.FormatoDe("NumberFormat", f, c) Is Nothing Then
                        ' A Date written without a number format gets a fixed day-first pattern,
                        ' with hh:mm only when it has a time part. Excel instead uses the date
                        ' format of the system's regional settings.
                        cel.Style.Numberformat.Format = If(CDate(kv.Value.Valor).TimeOfDay = TimeSpan.Zero, "dd/mm/yyyy", "dd/mm/yyyy hh:mm")
                    End If
                End If
            Next
            For Each fmt In h.Formatos
                For Each a In fmt.Areas
                    Aplicar(ws, a, fmt, usado)
                Next
            Next
            For Each t In h.Tablas
                Try
                    Dim tabla = ws.Tables.Add(ws.Cells(t.Zona.R1, t.Zona.C1, t.Zona.R2, t.Zona.C2), t.Name)
                    tabla.ShowHeader = t.ConEncabezado
                    Dim estilo = CStr(t.TableStyle)
                    If estilo.StartsWith("TableStyle", StringComparison.OrdinalIgnoreCase) Then estilo = estilo.Substring(10)
                    Dim e As TableStyles
                    tabla.TableStyle = If([Enum].TryParse(estilo, True, e), e, TableStyles.None)
                Catch ex As Exception When TypeOf ex Is ArgumentException OrElse TypeOf ex Is InvalidOperationException
                    ' EPPlus refused the table (e.g. a header changed to a repeated name after
                    ' ListObjects.Add): the cells are written without it.
                End Try
            Next
            For Each fc In h.Condiciones
                Dim dir = New ExcelAddress(String.Join(",", fc.Areas.Select(Function(a) Xl.Recortar(a, usado).Direccion())))
                Dim f1 = If(fc.Formula1, "").TrimStart("="c), f2 = If(fc.Formula2, "").TrimStart("="c)
                Dim regla As ConditionalFormatting.Contracts.IExcelConditionalFormattingWithFormula = Nothing
                Select Case fc.Tipo
                    ' Type 4 always gets a databar in one fixed colour, whatever else the
                    ' condition holds. In Excel, a databar's colour can be set on the condition
                    ' itself.
                    Case 4 : ws.ConditionalFormatting.AddDatabar(dir, Color.FromArgb(&H63, &H8E, &HC6)) : Continue For
                    Case XlFormatConditionType.xlExpression : regla = ws.ConditionalFormatting.AddExpression(dir)
                    Case Else
                        Select Case fc.Operador
                            Case XlFormatConditionOperator.xlBetween
                                Dim b = ws.ConditionalFormatting.AddBetween(dir) : b.Formula2 = f2 : regla = b
                            Case XlFormatConditionOperator.xlNotBetween
                                Dim b = ws.ConditionalFormatting.AddNotBetween(dir) : b.Formula2 = f2 : regla = b
                            Case XlFormatConditionOperator.xlEqual : regla = ws.ConditionalFormatting.AddEqual(dir)
                            Case XlFormatConditionOperator.xlNotEqual : regla = ws.ConditionalFormatting.AddNotEqual(dir)
                            Case XlFormatConditionOperator.xlGreater : regla = ws.ConditionalFormatting.AddGreaterThan(dir)
                            Case XlFormatConditionOperator.xlLess : regla = ws.ConditionalFormatting.AddLessThan(dir)
                            Case XlFormatConditionOperator.xlGreaterEqual : regla = ws.ConditionalFormatting.AddGreaterThanOrEqual(dir)
                            Case Else : regla = ws.ConditionalFormatting.AddLessThanOrEqual(dir)
                        End Select
                End Select
                regla.Formula = f1
                If fc.Relleno IsNot Nothing Then
                    Dim estilo = DirectCast(regla, ConditionalFormatting.Contracts.IExcelConditionalFormattingRule).Style
                    estilo.Fill.PatternType = ExcelFillStyle.Solid
                    estilo.Fill.BackgroundColor.Color = Ole(fc.Relleno)
                End If
            Next
            For Each e In h.Enlaces
                ws.Cells(e.Fila, e.Columna).Hyperlink = If(e.Address = "", New ExcelHyperLink(e.SubAddress, e.TextToDisplay),
                                                              New Uri(e.Address, UriKind.RelativeOrAbsolute))
            Next
            If h.FilasFijas > 0 OrElse h.ColumnasFijas > 0 Then ws.View.FreezePanes(h.FilasFijas + 1, h.ColumnasFijas + 1)
        End Sub

        ''' <summary>An OLE colour (red in the low byte, as VB's RGB gives it) as a Color.</summary>
        Private Function Ole(ByVal v As Object) As Color
            Dim n = CInt(v)
            Return Color.FromArgb(255, n And &HFF, (n >> 8) And &HFF, (n >> 16) And &HFF)
        End Function

        Private Sub Aplicar(ByVal ws As ExcelWorksheet, ByVal a As Area, ByVal fmt As Formato, ByVal usado As Area)
            Dim v = fmt.Valor
            Select Case fmt.Prop
                Case "ColumnWidth"
                    For c = a.C1 To Math.Min(a.C2, Math.Max(a.C1, usado.C2))
                        ws.Column(c).Width = CDbl(v)
                    Next
                    Return
                Case "RowHeight"
                    For f = a.R1 To Math.Min(a.R2, Math.Max(a.R1, usado.R2))
                        ws.Row(f).Height = CDbl(v)
                    Next
                    Return
                Case "AutoFit"
                    Dim z = Xl.Recortar(New Area(1, a.C1, Worksheet.MaxFila, a.C2), usado)
                    If usado.R2 > 0 Then ws.Cells(1, z.C1, Math.Max(1, usado.R2), z.C2).AutoFitColumns()
                    Return
                Case "AutoFitRows"
                    Return ' EPPlus leaves rows without a set height to fit their contents
            End Select
            ' A style over the whole sheet goes to its used part.
            If a.R1 = 1 AndAlso a.R2 = Worksheet.MaxFila AndAlso a.C1 = 1 AndAlso a.C2 = Worksheet.MaxCol Then
                If usado.R2 = 0 Then Return
                a = usado
            End If
            Dim st = ws.Cells(a.R1, a.C1, a.R2, a.C2).Style
            Select Case fmt.Prop
                Case "Font.Bold" : st.Font.Bold = CBool(v)
                Case "Font.Italic" : st.Font.Italic = CBool(v)
                Case "Font.Underline" : st.Font.UnderLine = CBool(v)
                Case "Font.Size" : st.Font.Size = CSng(v)
                Case "Font.Name" : st.Font.Name = CStr(v)
                Case "Font.Color" : st.Font.Color.SetColor(Ole(v))
                Case "Interior.Color"
                    st.Fill.PatternType = ExcelFillStyle.Solid
                    st.Fill.BackgroundColor.SetColor(Ole(v))
                Case "Borders.Color"
                    For Each b In {st.Border.Top, st.Border.Bottom, st.Border.Left, st.Border.Right}
                        b.Style = ExcelBorderStyle.Thin
                        b.Color.SetColor(Ole(v))
                    Next
                Case "NumberFormat" : st.Numberformat.Format = CStr(v)
                Case "WrapText" : st.WrapText = CBool(v)
                Case "IndentLevel" : st.Indent = CInt(v)
                Case "HorizontalAlignment" : st.HorizontalAlignment = Horizontal(CInt(v))
                Case "VerticalAlignment" : st.VerticalAlignment = Vertical(CInt(v))
            End Select
        End Sub

        ''' <summary>XlHAlign values, and the plain codes 1-8 (general, left, center, right, fill,
        ''' justify, center across selection, distributed) that Excel also takes.</summary>
        Private Function Horizontal(ByVal n As Integer) As ExcelHorizontalAlignment
            Select Case n
                Case XlHAlign.xlHAlignLeft, 2 : Return ExcelHorizontalAlignment.Left
                Case XlHAlign.xlHAlignCenter, 3 : Return ExcelHorizontalAlignment.Center
                Case XlHAlign.xlHAlignRight, 4 : Return ExcelHorizontalAlignment.Right
                Case XlHAlign.xlHAlignFill : Return ExcelHorizontalAlignment.Fill
                Case XlHAlign.xlHAlignJustify, 6 : Return ExcelHorizontalAlignment.Justify
                Case XlHAlign.xlHAlignCenterAcrossSelection : Return ExcelHorizontalAlignment.CenterContinuous
                Case XlHAlign.xlHAlignDistributed, 8 : Return ExcelHorizontalAlignment.Distributed
                Case Else : Return ExcelHorizontalAlignment.General
            End Select
        End Function

        Private Function Vertical(ByVal n As Integer) As ExcelVerticalAlignment
            Select Case n
                Case XlVAlign.xlVAlignTop : Return ExcelVerticalAlignment.Top
                Case XlVAlign.xlVAlignCenter : Return ExcelVerticalAlignment.Center
                Case XlVAlign.xlVAlignJustify : Return ExcelVerticalAlignment.Justify
                Case XlVAlign.xlVAlignDistributed : Return ExcelVerticalAlignment.Distributed
                Case Else : Return ExcelVerticalAlignment.Bottom
            End Select
        End Function

        ''' <summary>Fills a new workbook from a file: .xlsx through EPPlus, .csv / .txt as text.</summary>
        Friend Sub Leer(ByVal libro As Workbook, ByVal ruta As String)
            libro.Ruta = ruta
            libro.Name = Path.GetFileName(ruta)
            Dim ext = Path.GetExtension(ruta).ToLowerInvariant()
            If ext = ".csv" OrElse ext = ".txt" Then
                Dim h = libro.Sheets.Add()
                h.Name = Left(Path.GetFileNameWithoutExtension(ruta), 31)
                Dim filas = Xl.Separar(File.ReadAllText(ruta), If(ext = ".csv", ","c, ControlChars.Tab))
                For i = 0 To filas.Count - 1
                    For j = 0 To filas(i).Count - 1
                        Xl.Poner(h, i + 1, j + 1, filas(i)(j))
                    Next
                Next
                Return
            End If
            Try
                ' Anything other than .csv and .txt is opened through EPPlus, so a binary .xls
                ' fails here although Excel opens it.
                Using p As New ExcelPackage(New FileInfo(ruta))
                    For Each ws In p.Workbook.Worksheets
                        Dim h As New Worksheet(libro, ws.Name)
                        libro.Hojas.Add(h)
                        If ws.Dimension Is Nothing Then Continue For
                        ' A workbook saved by Escribir and read back here loses its styles,
                        ' tables, conditional formats, links and frozen panes. Excel's Open keeps
                        ' all of them.
                        For Each cel In ws.Cells(ws.Dimension.Address)
                            Dim formula = cel.Formula
                            If Not String.IsNullOrEmpty(formula) Then
                                h.Celdas(Worksheet.Clave(cel.Start.Row, cel.Start.Column)) = New Celda With {.Formula = "=" & formula, .Valor = cel.Value}
                            ElseIf cel.Value IsNot Nothing Then
                                Dim v = cel.Value
                                If TypeOf v Is Double AndAlso EsFecha(cel.Style.Numberformat) Then v = Date.FromOADate(CDbl(v))
                                h.Celdas(Worksheet.Clave(cel.Start.Row, cel.Start.Column)) = New Celda With {.Valor = v}
                            End If
                        Next
                    Next
                    If libro.Hojas.Count > 0 Then libro.Hojas(Math.Min(Math.Max(p.Workbook.View.ActiveTab, 0), libro.Hojas.Count - 1)).Activate()
                End Using
            Catch ex As Exception When Not TypeOf ex Is COMException
                libro.Close()
                Throw Xl.Fallo("No se puede abrir '" & ruta & "' (solo .xlsx, .csv y .txt): " & ex.Message)
            End Try
        End Sub

        ''' <summary>Whether a number format shows a date or time (Excel then gives the cell's
        ''' value as a Date): built-in formats 14-22 and 45-47, or a format with d, y or h outside
        ''' quotes and brackets.</summary>
        Private Function EsFecha(ByVal nf As ExcelNumberFormat) As Boolean
            If (nf.NumFmtID >= 14 AndAlso nf.NumFmtID <= 22) OrElse (nf.NumFmtID >= 45 AndAlso nf.NumFmtID <= 47) Then Return True
            Dim f = Global.System.Text.RegularExpressions.Regex.Replace(If(nf.Format, ""), "\"".*?""|\[.*?\]|\\.", "")
            Return f.IndexOfAny("dDyYhH".ToCharArray()) >= 0 AndAlso Not f.Equals("General", StringComparison.OrdinalIgnoreCase)
        End Function
    End Module

End Namespace
