' Stand-in for the Excel interop's Range (with Font, Interior, Borders, FormatConditions): a set of
' rectangular areas of a sheet. Values go to the sheet's cells as Excel takes them (text that reads
' as a number becomes a number unless the cell's format is "@"; a leading ' keeps text; "=..." is a
' formula); every format property set is kept in order on the sheet and replayed on save.
Imports System.Globalization
Imports System.Runtime.InteropServices

Namespace Global.Microsoft.Office.Interop.Excel

    Public Class Range
        Friend ReadOnly Hoja As Worksheet
        Friend ReadOnly Areas As Area()
        Friend ReadOnly Tipo As TipoRango

        Friend Sub New(ByVal hoja As Worksheet, ByVal areas As Area(), ByVal tipo As TipoRango)
            Me.Hoja = hoja
            Me.Areas = areas
            Me.Tipo = tipo
        End Sub

        Private ReadOnly Property Primera As Area
            Get
                Return Areas(0)
            End Get
        End Property

        ''' <summary>Item(row, column): the cell at that offset from the top-left cell (1, 1 is the
        ''' top-left). Item(n): row n of a Rows range, column n (or "A") of a Columns range, else
        ''' the n-th cell counting along the rows.</summary>
        Default Public ReadOnly Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Range
            Get
                Dim a = Primera
                If Not Xl.Falta(ColumnIndex) Then
                    Return Xl.UnaCelda(Hoja, a.R1 + CInt(RowIndex) - 1, a.C1 + Xl.Columna(ColumnIndex) - 1)
                End If
                Select Case Tipo
                    Case TipoRango.Filas
                        Dim f = a.R1 + CInt(RowIndex) - 1
                        Xl.Validar(f, a.C1)
                        Return New Range(Hoja, {New Area(f, a.C1, f, a.C2)}, TipoRango.Filas)
                    Case TipoRango.Columnas
                        Dim c = a.C1 + Xl.Columna(RowIndex) - 1
                        Xl.Validar(a.R1, c)
                        Return New Range(Hoja, {New Area(a.R1, c, a.R2, c)}, TipoRango.Columnas)
                    Case Else
                        Dim n = CLng(RowIndex) - 1, ancho = a.Columnas
                        Return Xl.UnaCelda(Hoja, CInt(a.R1 + n \ ancho), CInt(a.C1 + n Mod ancho))
                End Select
            End Get
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(Hoja, Areas.Select(Function(a) New Area(1, a.C1, Worksheet.MaxFila, a.C2)).ToArray(), TipoRango.Columnas)
            End Get
        End Property

        ''' <summary>The range of RowSize rows and ColumnSize columns from the top-left cell.</summary>
        Public ReadOnly Property Resize(Optional ByVal RowSize As Object = Nothing, Optional ByVal ColumnSize As Object = Nothing) As Range
            Get
                Dim a = Primera
                Dim filas = If(Xl.Falta(RowSize), a.Filas, CInt(RowSize))
                Dim cols = If(Xl.Falta(ColumnSize), a.Columnas, CInt(ColumnSize))
                If filas < 1 OrElse cols < 1 Then Throw Xl.Fallo("Resize: el tamaño debe ser 1 o más.")
                Xl.Validar(a.R1 + filas - 1, a.C1 + cols - 1)
                Return New Range(Hoja, {New Area(a.R1, a.C1, a.R1 + filas - 1, a.C1 + cols - 1)}, TipoRango.Celdas)
            End Get
        End Property

        ''' <summary>One cell: its value (a formula's value only when read from a file). More
        ''' cells: an Object(1 To rows, 1 To columns) of the first area. Setting: one value fills
        ''' every cell; a 2-D (or 1-D, as one row) array is laid from the top-left cell.</summary>
        Public Property Value As Object
            Get
                Return Leer(False)
            End Get
            Set(ByVal v As Object)
                Escribir(v)
            End Set
        End Property

        ''' <summary>As Value, with dates as serial numbers.</summary>
        Public Property Value2 As Object
            Get
                Return Leer(True)
            End Get
            Set(ByVal v As Object)
                Escribir(v)
            End Set
        End Property

        ''' <summary>The formula ("=...") of the top-left cell, or its constant as text; setting
        ''' takes what Value takes.</summary>
        Public Property Formula As Object
            Get
                ' Only the top-left cell is read even for a larger range, unlike Excel, which
                ' gives an array of formulas for a multi-cell range.
                Dim c = Hoja.Celda(Primera.R1, Primera.C1)
                If c Is Nothing Then Return ""
                If c.Formula IsNot Nothing Then Return c.Formula
                ' Constants come back in the current culture's format here, so 1.5 may read "1,5";
                ' Excel's Formula gives them in English format and leaves the local format to
                ' FormulaLocal.
                Return Convert.ToString(c.Valor, CultureInfo.CurrentCulture)
            End Get
            Set(ByVal v As Object)
                Escribir(v)
            End Set
        End Property

        Public ReadOnly Property Font As New Font(Me)
        Public ReadOnly Property Interior As New Interior(Me)
        Public ReadOnly Property Borders As New Borders(Me)
        Public ReadOnly Property FormatConditions As New FormatConditions(Me)

        Public Property NumberFormat As Object
            Get
                Return If(LeerFormato("NumberFormat"), "General")
            End Get
            Set(ByVal v As Object)
                Formatear("NumberFormat", CStr(v))
            End Set
        End Property

        Public Property HorizontalAlignment As Object
            Get
                Return If(LeerFormato("HorizontalAlignment"), XlHAlign.xlHAlignGeneral)
            End Get
            Set(ByVal v As Object)
                Formatear("HorizontalAlignment", CInt(v))
            End Set
        End Property

        Public Property VerticalAlignment As Object
            Get
                Return If(LeerFormato("VerticalAlignment"), XlVAlign.xlVAlignBottom)
            End Get
            Set(ByVal v As Object)
                Formatear("VerticalAlignment", CInt(v))
            End Set
        End Property

        Public Property WrapText As Object
            Get
                Return If(LeerFormato("WrapText"), False)
            End Get
            Set(ByVal v As Object)
                Formatear("WrapText", CBool(v))
            End Set
        End Property

        Public Property IndentLevel As Object
            Get
                Return If(LeerFormato("IndentLevel"), 0)
            End Get
            Set(ByVal v As Object)
                Formatear("IndentLevel", CInt(v))
            End Set
        End Property

        ''' <summary>Width, in characters, of the range's columns.</summary>
        Public Property ColumnWidth As Object
            Get
                Return If(LeerFormato("ColumnWidth"), 8.43)
            End Get
            Set(ByVal v As Object)
                Formatear("ColumnWidth", CDbl(v))
            End Set
        End Property

        ''' <summary>Height, in points, of the range's rows.</summary>
        Public Property RowHeight As Object
            Get
                Return If(LeerFormato("RowHeight"), 15.0)
            End Get
            Set(ByVal v As Object)
                Formatear("RowHeight", CDbl(v))
            End Set
        End Property

        ''' <summary>Fits the width of the range's columns to their contents (rows: their height).</summary>
        Public Function AutoFit() As Object
            Formatear(If(Tipo = TipoRango.Filas, "AutoFitRows", "AutoFit"), True)
            Return True
        End Function

        Public Function [Select]() As Object
            Hoja.Seleccion = Me
            ' The sheet is made active first, so selecting a range on an inactive sheet succeeds
            ' here; Excel raises an error for that.
            Hoja.Activate()
            Return True
        End Function

        ''' <summary>Pastes the clipboard's text here, as Worksheet.Paste does.</summary>
        Public Function PasteSpecial(Optional ByVal Paste As Object = Nothing, Optional ByVal Operation As Object = Nothing,
                                     Optional ByVal SkipBlanks As Object = Nothing, Optional ByVal Transpose As Object = Nothing) As Object
            ' All four arguments are ignored and only plain text is pasted, unlike Excel, which
            ' pastes its own copied cells by paste type and can skip blanks, apply an operation or
            ' transpose.
            PegarPortapapeles()
            Return True
        End Function

        ' ---- internals ----

        Friend Sub Formatear(ByVal prop As String, ByVal v As Object)
            Hoja.Formatos.Add(New Formato With {.Areas = Areas, .Prop = prop, .Valor = v})
        End Sub

        ''' <summary>
        ''' Formats are read from the top-left cell only; Excel gives Null when the cells of the
        ''' range differ.
        ''' </summary>
        Friend Function LeerFormato(ByVal prop As String) As Object
            Return Hoja.FormatoDe(prop, Primera.R1, Primera.C1)
        End Function

        Private Function Leer(ByVal serial As Boolean) As Object
            Dim a = Primera
            If a.Filas = 1 AndAlso a.Columnas = 1 Then Return ValorDe(a.R1, a.C1, serial)
            ' A whole-row or whole-column range is cut to the sheet's used area, unlike Excel,
            ' whose array covers every cell of it.
            If a.R2 = Worksheet.MaxFila OrElse a.C2 = Worksheet.MaxCol Then a = Xl.Recortar(a, Hoja.Usado())
            Dim m = Array.CreateInstance(GetType(Object), {Math.Max(a.Filas, 1), Math.Max(a.Columnas, 1)}, {1, 1})
            For f = a.R1 To a.R2
                For c = a.C1 To a.C2
                    m.SetValue(ValorDe(f, c, serial), f - a.R1 + 1, c - a.C1 + 1)
                Next
            Next
            Return m
        End Function

        Private Function ValorDe(ByVal f As Integer, ByVal c As Integer, ByVal serial As Boolean) As Object
            Dim cel = Hoja.Celda(f, c)
            If cel Is Nothing Then Return Nothing
            If serial AndAlso TypeOf cel.Valor Is Date Then Return CDate(cel.Valor).ToOADate()
            Return cel.Valor
        End Function

        Private Sub Escribir(ByVal v As Object)
            Dim m = TryCast(v, Array)
            For Each a0 In Areas
                Dim a = a0
                If m Is Nothing Then
                    ' A single value over more than 1,000,000 cells is written only within the
                    ' used area, unlike Excel, which fills every cell.
                    If CLng(a.Filas) * a.Columnas > 1000000 Then a = Xl.Recortar(a, Hoja.Usado())
                    For f = a.R1 To a.R2
                        For c = a.C1 To a.C2
                            Xl.Poner(Hoja, f, c, v)
                        Next
                    Next
                ElseIf m.Rank = 1 Then
                    ' Only the area's first row gets the 1-D array, and cells past the array's end
                    ' stay as they were; Excel repeats the array on every row and puts #N/A past
                    ' its end.
                    For k = 0 To Math.Min(m.Length, a.Columnas) - 1
                        Xl.Poner(Hoja, a.R1, a.C1 + k, m.GetValue(m.GetLowerBound(0) + k))
                    Next
                Else
                    ' Cells of the area outside the array are left as they were; Excel fills them
                    ' with #N/A.
                    Dim filas = Math.Min(m.GetLength(0), a.Filas), cols = Math.Min(m.GetLength(1), a.Columnas)
                    For i = 0 To filas - 1
                        For j = 0 To cols - 1
                            Xl.Poner(Hoja, a.R1 + i, a.C1 + j, m.GetValue(m.GetLowerBound(0) + i, m.GetLowerBound(1) + j))
                        Next
                    Next
                End If
            Next
        End Sub

        ''' <summary>Lays the clipboard's text (tab-separated columns, one line a row) from the
        ''' top-left cell.</summary>
        Friend Sub PegarPortapapeles()
            Dim texto = Global.System.Windows.Forms.Clipboard.GetText()
            If String.IsNullOrEmpty(texto) Then Throw Xl.Fallo("No hay texto en el portapapeles para pegar.")
            Dim filas = Xl.Separar(texto, ControlChars.Tab)
            For i = 0 To filas.Count - 1
                For j = 0 To filas(i).Count - 1
                    Xl.Poner(Hoja, Primera.R1 + i, Primera.C1 + j, filas(i)(j))
                Next
            Next
            Hoja.Seleccion = New Range(Hoja, {New Area(Primera.R1, Primera.C1, Primera.R1 + Math.Max(filas.Count, 1) - 1,
                                                       Primera.C1 + Math.Max(1, filas.Select(Function(x) x.Count).DefaultIfEmpty(1).Max()) - 1)}, TipoRango.Celdas)
        End Sub
    End Class

    Public Class Font
        Private ReadOnly _r As Range

        Friend Sub New(ByVal r As Range)
            _r = r
        End Sub

        Public Property Bold As Object
            Get
                Return If(_r.LeerFormato("Font.Bold"), False)
            End Get
            Set(ByVal v As Object)
                _r.Formatear("Font.Bold", CBool(v))
            End Set
        End Property

        Public Property Italic As Object
            Get
                Return If(_r.LeerFormato("Font.Italic"), False)
            End Get
            Set(ByVal v As Object)
                _r.Formatear("Font.Italic", CBool(v))
            End Set
        End Property

        ''' <summary>True/False, or an XlUnderlineStyle number (-4142 = none).</summary>
        Public Property Underline As Object
            Get
                Return If(_r.LeerFormato("Font.Underline"), False)
            End Get
            Set(ByVal v As Object)
                ' Only on or off is kept, so a double or other underline style becomes plain True;
                ' Excel keeps and returns the XlUnderlineStyle number.
                _r.Formatear("Font.Underline", If(TypeOf v Is Boolean, CBool(v), CInt(v) <> -4142))
            End Set
        End Property

        Public Property Size As Object
            Get
                Return If(_r.LeerFormato("Font.Size"), 11.0)
            End Get
            Set(ByVal v As Object)
                _r.Formatear("Font.Size", CDbl(v))
            End Set
        End Property

        ''' <summary>An RGB value as VB's RGB() gives it (red in the low byte).</summary>
        Public Property Color As Object
            Get
                Return If(_r.LeerFormato("Font.Color"), 0)
            End Get
            Set(ByVal v As Object)
                _r.Formatear("Font.Color", CInt(CLng(v) And &HFFFFFF))
            End Set
        End Property

        Public Property Name As Object
            Get
                Return If(_r.LeerFormato("Font.Name"), "Calibri")
            End Get
            Set(ByVal v As Object)
                _r.Formatear("Font.Name", CStr(v))
            End Set
        End Property
    End Class

    ''' <summary>The fill of a range, or of the cells a FormatCondition matches.</summary>
    Public Class Interior
        Private ReadOnly _r As Range
        Private ReadOnly _condicion As FormatCondition

        Friend Sub New(ByVal r As Range)
            _r = r
        End Sub

        Friend Sub New(ByVal condicion As FormatCondition)
            _condicion = condicion
        End Sub

        ''' <summary>An RGB value as VB's RGB() gives it (red in the low byte).</summary>
        Public Property Color As Object
            Get
                If _condicion IsNot Nothing Then Return If(_condicion.Relleno, 16777215)
                Return If(_r.LeerFormato("Interior.Color"), 16777215)
            End Get
            Set(ByVal v As Object)
                Dim color = CInt(CLng(v) And &HFFFFFF)
                If _condicion IsNot Nothing Then _condicion.Relleno = color Else _r.Formatear("Interior.Color", color)
            End Set
        End Property
    End Class

    ''' <summary>All the borders of every cell of the range (setting Color draws them thin).</summary>
    Public Class Borders
        Private ReadOnly _r As Range

        Friend Sub New(ByVal r As Range)
            _r = r
        End Sub

        Public Property Color As Object
            Get
                Return If(_r.LeerFormato("Borders.Color"), 0)
            End Get
            Set(ByVal v As Object)
                _r.Formatear("Borders.Color", CInt(CLng(v) And &HFFFFFF))
            End Set
        End Property
    End Class

    Public Class FormatConditions
        Private ReadOnly _r As Range

        Friend Sub New(ByVal r As Range)
            _r = r
        End Sub

        ''' <summary>xlCellValue with an XlFormatConditionOperator and Formula1 (Formula2 for
        ''' between), or xlExpression with Formula1; its look is set on the result (Interior.Color).</summary>
        Public Function Add(ByVal Type As Object, Optional ByVal [Operator] As Object = Nothing, Optional ByVal Formula1 As Object = Nothing,
                            Optional ByVal Formula2 As Object = Nothing, Optional ByVal [String] As Object = Nothing,
                            Optional ByVal TextOperator As Object = Nothing, Optional ByVal DateOperator As Object = Nothing,
                            Optional ByVal ScopeType As Object = Nothing) As FormatCondition
            Dim tipo = CInt(Type)
            ' Types other than cell value and expression are refused, and String, TextOperator,
            ' DateOperator and ScopeType are ignored, unlike Excel, which takes all of them.
            If tipo <> XlFormatConditionType.xlCellValue AndAlso tipo <> XlFormatConditionType.xlExpression Then Throw Xl.Fallo("Tipo de formato condicional no admitido.")
            If Xl.Falta(Formula1) Then Throw Xl.Fallo("Falta Formula1.")
            Dim fc As New FormatCondition With {.Areas = _r.Areas, .Tipo = tipo,
                .Operador = If(Xl.Falta([Operator]), XlFormatConditionOperator.xlBetween, CInt([Operator])),
                .Formula1 = CStr(Formula1), .Formula2 = If(Xl.Falta(Formula2), Nothing, CStr(Formula2))}
            _r.Hoja.Condiciones.Add(fc)
            Return fc
        End Function

        ''' <summary>A data bar over the range (Excel's default blue).</summary>
        Public Function AddDatabar() As Object
            Dim fc As New FormatCondition With {.Areas = _r.Areas, .Tipo = 4}
            _r.Hoja.Condiciones.Add(fc)
            Return fc
        End Function

    End Class

    Public Class FormatCondition
        Friend Areas As Area()
        Friend Tipo As Integer          ' 1 cell value, 2 expression, 4 data bar
        Friend Operador As Integer
        Friend Formula1, Formula2 As String
        Friend Relleno As Object

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Me)
            End Get
        End Property

    End Class

    ''' <summary>Helpers shared by the stand-in's classes.</summary>
    Friend Module Xl
        Friend Function Falta(ByVal o As Object) As Boolean
            Return o Is Nothing OrElse TypeOf o Is Global.System.Reflection.Missing
        End Function

        Friend Function Fallo(ByVal mensaje As String) As COMException
            Return New COMException(mensaje, &H800A03EC)
        End Function

        Friend Sub Validar(ByVal f As Integer, ByVal c As Integer)
            If f < 1 OrElse f > Worksheet.MaxFila OrElse c < 1 OrElse c > Worksheet.MaxCol Then
                Throw Fallo("La celda (" & f & ", " & c & ") está fuera de la hoja.")
            End If
        End Sub

        Friend Function UnaCelda(ByVal hoja As Worksheet, ByVal f As Integer, ByVal c As Integer) As Range
            Validar(f, c)
            Return New Range(hoja, {New Area(f, c, f, c)}, TipoRango.Celdas)
        End Function

        Friend Function Recortar(ByVal a As Area, ByVal usado As Area) As Area
            Return New Area(a.R1, a.C1, Math.Max(a.R1, Math.Min(a.R2, usado.R2)), Math.Max(a.C1, Math.Min(a.C2, usado.C2)))
        End Function

        Friend Function Letras(ByVal col As Integer) As String
            Dim s = ""
            Do While col > 0
                s = Chr(65 + (col - 1) Mod 26) & s
                col = (col - 1) \ 26
            Loop
            Return s
        End Function

        ''' <summary>A column given as a number or as letters ("A", "AB").</summary>
        Friend Function Columna(ByVal x As Object) As Integer
            If TypeOf x Is String AndAlso CStr(x).Length > 0 AndAlso Char.IsLetter(CStr(x)(0)) Then
                Dim n = 0
                For Each ch In CStr(x).ToUpperInvariant()
                    n = n * 26 + (AscW(ch) - 64)
                Next
                Return n
            End If
            Return CInt(x)
        End Function

        ''' <summary>Parses "A1", "$A$1:$B$2", "A:L", "3:5" and lists of them joined by commas.</summary>
        Friend Function Direccion(ByVal hoja As Worksheet, ByVal texto As String) As Range
            Dim areas As New List(Of Area)
            Dim tipo = TipoRango.Celdas
            For Each parte In texto.Split(","c)
                Dim p = parte.Trim().Replace("$", "")
                ' A sheet prefix is dropped and the address read on this sheet, whatever sheet it
                ' names; Excel raises an error when a sheet's Range gets another sheet's address.
                If p.Contains("!") Then p = p.Substring(p.LastIndexOf("!"c) + 1)
                Dim extremos = p.Split(":"c)
                If extremos.Length > 2 OrElse p = "" Then Throw Fallo("Dirección no válida: '" & texto & "'.")
                Dim a = Extremo(extremos(0), texto), b = Extremo(extremos(extremos.Length - 1), texto)
                If a.Item1 = 0 AndAlso b.Item1 = 0 Then          ' columns
                    areas.Add(New Area(1, a.Item2, Worksheet.MaxFila, b.Item2)) : tipo = TipoRango.Columnas
                ElseIf a.Item2 = 0 AndAlso b.Item2 = 0 Then      ' rows
                    areas.Add(New Area(a.Item1, 1, b.Item1, Worksheet.MaxCol)) : tipo = TipoRango.Filas
                ElseIf a.Item1 > 0 AndAlso a.Item2 > 0 AndAlso b.Item1 > 0 AndAlso b.Item2 > 0 Then
                    areas.Add(New Area(a.Item1, a.Item2, b.Item1, b.Item2))
                Else
                    Throw Fallo("Dirección no válida: '" & texto & "'.")
                End If
            Next
            Return New Range(hoja, areas.ToArray(), If(areas.Count = 1, tipo, TipoRango.Celdas))
        End Function

        ''' <summary>(row, column) of "B7"; row 0 for "B", column 0 for "7".</summary>
        Private Function Extremo(ByVal s As String, ByVal texto As String) As Tuple(Of Integer, Integer)
            Dim i = 0
            Do While i < s.Length AndAlso Char.IsLetter(s(i))
                i += 1
            Loop
            Dim letras = s.Substring(0, i), numero = s.Substring(i)
            If (letras = "" AndAlso numero = "") OrElse Not numero.All(Function(ch) Char.IsDigit(ch)) Then Throw Fallo("Dirección no válida: '" & texto & "'.")
            Dim f = If(numero = "", 0, Integer.Parse(numero, CultureInfo.InvariantCulture))
            Dim c = If(letras = "", 0, Columna(letras))
            If f > Worksheet.MaxFila OrElse c > Worksheet.MaxCol OrElse (numero <> "" AndAlso f < 1) Then Throw Fallo("Dirección no válida: '" & texto & "'.")
            Return Tuple.Create(f, c)
        End Function

        ''' <summary>Puts a value in a cell as Excel takes it.</summary>
        Friend Sub Poner(ByVal hoja As Worksheet, ByVal f As Integer, ByVal c As Integer, ByVal v As Object)
            Dim k = Worksheet.Clave(f, c)
            If Falta(v) OrElse TypeOf v Is DBNull Then hoja.Celdas.Remove(k) : Return
            If TypeOf v Is Char Then v = CStr(v)
            If TypeOf v Is String Then
                Dim s = CStr(v)
                If s = "" Then hoja.Celdas.Remove(k) : Return
                If s.StartsWith("=") AndAlso s.Length > 1 Then hoja.Celdas(k) = New Celda With {.Formula = s} : Return
                If s.StartsWith("'") Then hoja.Celdas(k) = New Celda With {.Valor = s.Substring(1)} : Return
                Dim n As Double
                ' Text that reads as a date stays text here, unlike Excel, which turns it into a
                ' date.
                If Not String.Equals(CStr(If(hoja.FormatoDe("NumberFormat", f, c), "")), "@") AndAlso
                   Double.TryParse(s.Trim(), NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.CurrentCulture, n) Then
                    hoja.Celdas(k) = New Celda With {.Valor = n}
                Else
                    hoja.Celdas(k) = New Celda With {.Valor = s}
                End If
                Return
            End If
            If TypeOf v Is Boolean OrElse TypeOf v Is Date OrElse TypeOf v Is Decimal OrElse TypeOf v Is Double OrElse TypeOf v Is Single _
               OrElse TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Short OrElse TypeOf v Is Byte _
               OrElse TypeOf v Is UInteger OrElse TypeOf v Is ULong OrElse TypeOf v Is UShort OrElse TypeOf v Is SByte Then
                hoja.Celdas(k) = New Celda With {.Valor = v}
            Else
                hoja.Celdas(k) = New Celda With {.Valor = v.ToString()}
            End If
        End Sub

        ''' <summary>Splits delimited text into rows of fields; a field may be quoted ("..." with "" for ").</summary>
        Friend Function Separar(ByVal texto As String, ByVal sep As Char) As List(Of List(Of String))
            Dim filas As New List(Of List(Of String))
            Dim fila As New List(Of String), campo As New Text.StringBuilder()
            Dim i = 0, entreComillas = False, empezado = False
            Do While i < texto.Length
                Dim ch = texto(i)
                If entreComillas Then
                    If ch = """"c AndAlso i + 1 < texto.Length AndAlso texto(i + 1) = """"c Then
                        campo.Append(""""c) : i += 1
                    ElseIf ch = """"c Then
                        entreComillas = False
                    Else
                        campo.Append(ch)
                    End If
                ElseIf ch = """"c AndAlso campo.Length = 0 Then
                    entreComillas = True : empezado = True
                ElseIf ch = sep Then
                    fila.Add(campo.ToString()) : campo.Clear() : empezado = True
                ElseIf ch = ControlChars.Cr OrElse ch = ControlChars.Lf Then
                    If ch = ControlChars.Cr AndAlso i + 1 < texto.Length AndAlso texto(i + 1) = ControlChars.Lf Then i += 1
                    fila.Add(campo.ToString()) : campo.Clear()
                    filas.Add(fila) : fila = New List(Of String) : empezado = False
                Else
                    campo.Append(ch) : empezado = True
                End If
                i += 1
            Loop
            If empezado OrElse campo.Length > 0 Then fila.Add(campo.ToString()) : filas.Add(fila)
            Return filas
        End Function
    End Module

End Namespace
