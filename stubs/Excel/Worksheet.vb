' Stand-in for the Excel interop's Worksheet, ListObjects/ListObject/ListColumns, Hyperlinks: a
' sheet keeps its cells (value or formula), the formats set on its ranges in order, its tables,
' conditional formats, links and frozen panes; Xlsx.vb writes them out with EPPlus.
Imports System.Runtime.InteropServices

Namespace Global.Microsoft.Office.Interop.Excel

    Public Class Worksheet
        Friend Const MaxFila As Integer = 1048576
        Friend Const MaxCol As Integer = 16384

        Friend ReadOnly Libro As Workbook
        Friend ReadOnly Celdas As New Dictionary(Of Long, Celda)
        Friend ReadOnly Formatos As New List(Of Formato)
        Friend ReadOnly Tablas As New List(Of ListObject)
        Friend ReadOnly Condiciones As New List(Of FormatCondition)
        Friend ReadOnly Enlaces As New List(Of Hyperlink)
        Friend FilasFijas, ColumnasFijas As Integer
        Friend Seleccion As Range
        Private _nombre As String

        Friend Sub New(ByVal libro As Workbook, ByVal nombre As String)
            Me.Libro = libro
            _nombre = nombre
            ListObjects = New ListObjects(Me)
            Hyperlinks = New Hyperlinks(Me)
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return Libro.App
            End Get
        End Property

        Public ReadOnly Property ListObjects As ListObjects
        Public ReadOnly Property Hyperlinks As Hyperlinks

        ''' <summary>At most 31 characters, none of \ / ? * [ ] :, not the name of another sheet.</summary>
        Public Property Name As String
            Get
                Return _nombre
            End Get
            Set(ByVal value As String)
                If String.IsNullOrEmpty(value) OrElse value.Length > 31 OrElse value.IndexOfAny("\/?*[]:".ToCharArray()) >= 0 _
                   OrElse value.StartsWith("'") OrElse value.EndsWith("'") Then
                    Throw Xl.Fallo("El nombre de hoja '" & value & "' no es válido.")
                End If
                If Libro.Hojas.Any(Function(h) h IsNot Me AndAlso String.Equals(h.Name, value, StringComparison.OrdinalIgnoreCase)) Then
                    Throw Xl.Fallo("Ya hay una hoja llamada '" & value & "'.")
                End If
                _nombre = value
            End Set
        End Property

        ''' <summary>All the cells; Cells(row, column) is one cell, Cells(n) the n-th by rows.</summary>
        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, {New Area(1, 1, MaxFila, MaxCol)}, TipoRango.Celdas)
            End Get
        End Property

        ''' <summary>All the rows; Rows(n) is row n.</summary>
        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Me, {New Area(1, 1, MaxFila, MaxCol)}, TipoRango.Filas)
            End Get
        End Property

        ''' <summary>All the columns; Columns(n) or Columns("A") is one column.</summary>
        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, {New Area(1, 1, MaxFila, MaxCol)}, TipoRango.Columnas)
            End Get
        End Property

        ''' <summary>Range("A1"), Range("A1:B2,D4"), Range("A:L"), Range("3:3"), Range(cell1, cell2).</summary>
        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            Get
                Dim r1 = ComoRango(Cell1)
                If Xl.Falta(Cell2) Then Return r1
                Dim r2 = ComoRango(Cell2)
                Dim a = r1.Areas(0), b = r2.Areas(0)
                Return New Range(Me, {New Area(Math.Min(a.R1, b.R1), Math.Min(a.C1, b.C1), Math.Max(a.R2, b.R2), Math.Max(a.C2, b.C2))}, TipoRango.Celdas)
            End Get
        End Property

        Private Function ComoRango(ByVal x As Object) As Range
            If TypeOf x Is Range Then Return DirectCast(x, Range)
            If TypeOf x Is String Then Return Xl.Direccion(Me, DirectCast(x, String))
            Throw Xl.Fallo("Dirección de rango no válida.")
        End Function

        Public Sub Activate()
            Libro.HojaActiva = Me
            Libro.App.LibroActivo = Libro
        End Sub

        ''' <summary>
        ''' Replace is ignored here, and only the sheet is activated. In Excel, Replace set to False
        ''' adds the sheet to the current group of selected sheets instead of replacing that group.
        ''' </summary>
        Public Sub [Select](Optional ByVal Replace As Object = Nothing)
            Activate()
        End Sub

        ''' <summary>Pastes the clipboard's text (tab-separated columns, one line a row) at
        ''' Destination, or else at the selected cell (A1 when nothing was selected).</summary>
        Public Sub Paste(Optional ByVal Destination As Object = Nothing, Optional ByVal Link As Object = Nothing)
            ' Link is ignored here. In Excel, Link set to True pastes a link to the source data
            ' instead of the data itself.
            Dim destino As Range = If(Xl.Falta(Destination), If(Seleccion, Range("A1")), DirectCast(Destination, Range))
            destino.PegarPortapapeles()
        End Sub

        ' ---- cell store ----
        Friend Shared Function Clave(ByVal fila As Integer, ByVal col As Integer) As Long
            Return CLng(fila) * (MaxCol + 1) + col
        End Function

        Friend Function Celda(ByVal fila As Integer, ByVal col As Integer) As Celda
            Dim c As Celda = Nothing
            Celdas.TryGetValue(Clave(fila, col), c)
            Return c
        End Function

        ''' <summary>Last used row and column (0 when the sheet is empty).</summary>
        Friend Function Usado() As Area
            Dim f = 0, c = 0
            For Each k In Celdas.Keys
                f = Math.Max(f, CInt(k \ (MaxCol + 1)))
                c = Math.Max(c, CInt(k Mod (MaxCol + 1)))
            Next
            For Each t In Tablas
                f = Math.Max(f, t.Zona.R2) : c = Math.Max(c, t.Zona.C2)
            Next
            Return New Area(1, 1, f, c)
        End Function

        ''' <summary>The last value set for a format property over the cell, or Nothing.</summary>
        Friend Function FormatoDe(ByVal prop As String, ByVal fila As Integer, ByVal col As Integer) As Object
            For i = Formatos.Count - 1 To 0 Step -1
                Dim f = Formatos(i)
                If f.Prop = prop AndAlso f.Areas.Any(Function(a) a.Contiene(fila, col)) Then Return f.Valor
            Next
            Return Nothing
        End Function
    End Class

    Friend Enum TipoRango
        Celdas
        Filas
        Columnas
    End Enum

    Friend Structure Area
        Public R1, C1, R2, C2 As Integer
        Public Sub New(ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
            Me.R1 = Math.Min(r1, r2) : Me.C1 = Math.Min(c1, c2) : Me.R2 = Math.Max(r1, r2) : Me.C2 = Math.Max(c1, c2)
        End Sub
        Public Function Contiene(ByVal r As Integer, ByVal c As Integer) As Boolean
            Return r >= R1 AndAlso r <= R2 AndAlso c >= C1 AndAlso c <= C2
        End Function
        Public Function Cruza(ByVal o As Area) As Boolean
            Return R1 <= o.R2 AndAlso o.R1 <= R2 AndAlso C1 <= o.C2 AndAlso o.C1 <= C2
        End Function
        Public ReadOnly Property Filas As Integer
            Get
                Return R2 - R1 + 1
            End Get
        End Property
        Public ReadOnly Property Columnas As Integer
            Get
                Return C2 - C1 + 1
            End Get
        End Property
        Public Function Direccion() As String
            If R1 = 1 AndAlso R2 = Worksheet.MaxFila Then Return Xl.Letras(C1) & ":" & Xl.Letras(C2)
            If C1 = 1 AndAlso C2 = Worksheet.MaxCol Then Return R1 & ":" & R2
            If R1 = R2 AndAlso C1 = C2 Then Return Xl.Letras(C1) & R1
            Return Xl.Letras(C1) & R1 & ":" & Xl.Letras(C2) & R2
        End Function
    End Structure

    ''' <summary>A cell: a constant value, or a formula ("=...") with the value read with it, if any.</summary>
    Friend Class Celda
        Public Valor As Object
        Public Formula As String
    End Class

    ''' <summary>One format property set on a range, kept in order and replayed on save.</summary>
    Friend Class Formato
        Public Areas As Area()
        Public Prop As String
        Public Valor As Object
    End Class

    Public Class ListObjects
        Implements IEnumerable
        Private ReadOnly _hoja As Worksheet

        Friend Sub New(ByVal hoja As Worksheet)
            _hoja = hoja
        End Sub

        ''' <summary>Makes a table of Source (a Range or address). With headers (xlYes / xlGuess)
        ''' the first row holds the column names, which become distinct texts (empty ones become
        ''' Columna1, Columna2...). A table may not overlap another one.</summary>
        Public Function Add(Optional ByVal SourceType As Object = Nothing, Optional ByVal Source As Object = Nothing,
                            Optional ByVal LinkSource As Object = Nothing, Optional ByVal XlListObjectHasHeaders As Object = Nothing,
                            Optional ByVal Destination As Object = Nothing, Optional ByVal TableStyleName As Object = Nothing) As ListObject
            ' Any source type other than xlSrcRange throws here. Excel can also build a list
            ' object from external, XML or query sources. LinkSource and Destination are never
            ' read in this stub.
            If Not Xl.Falta(SourceType) AndAlso CInt(SourceType) <> XlListObjectSourceType.xlSrcRange Then Throw Xl.Fallo("Solo se admiten tablas de un rango.")
            Dim rango As Range = If(Xl.Falta(Source), _hoja.Range("A1"), If(TypeOf Source Is Range, DirectCast(Source, Range), _hoja.Range(CStr(Source))))
            Dim zona = rango.Areas(0)
            If zona.R2 = Worksheet.MaxFila OrElse zona.C2 = Worksheet.MaxCol Then zona = Xl.Recortar(zona, _hoja.Usado())
            If _hoja.Tablas.Any(Function(t) t.Zona.Cruza(zona)) Then Throw Xl.Fallo("Una tabla no puede superponerse a otra tabla.")
            Dim conEncabezado = Xl.Falta(XlListObjectHasHeaders) OrElse CInt(XlListObjectHasHeaders) <> XlYesNoGuess.xlNo
            If conEncabezado Then
                Dim vistos As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                For c = zona.C1 To zona.C2
                    Dim cel = _hoja.Celda(zona.R1, c)
                    Dim texto = If(cel Is Nothing OrElse cel.Valor Is Nothing, "", Convert.ToString(cel.Valor))
                    If texto = "" Then texto = "Columna" & (c - zona.C1 + 1)
                    Dim unico = texto, k = 2
                    Do While vistos.Contains(unico)
                        unico = texto & k : k += 1
                    Loop
                    vistos.Add(unico)
                    _hoja.Celdas(Worksheet.Clave(zona.R1, c)) = New Celda With {.Valor = unico}
                Next
            End If
            _hoja.Libro.Tablas += 1
            Dim tabla As New ListObject(_hoja, zona, conEncabezado, "Tabla" & _hoja.Libro.Tablas)
            If Not Xl.Falta(TableStyleName) Then tabla.TableStyle = TableStyleName
            _hoja.Tablas.Add(tabla)
            Return tabla
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Object) As ListObject
            Get
                ' A name that matches no table throws an InvalidOperationException from First, not
                ' the COM error Excel raises for an unknown item.
                If TypeOf Index Is String Then Return _hoja.Tablas.First(Function(t) String.Equals(t.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                Return _hoja.Tablas(CInt(Index) - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _hoja.Tablas.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _hoja.Tablas.ToList().GetEnumerator()
        End Function
    End Class

    Public Class ListObject
        Friend ReadOnly Hoja As Worksheet
        Friend ReadOnly Zona As Area
        Friend ReadOnly ConEncabezado As Boolean

        Friend Sub New(ByVal hoja As Worksheet, ByVal zona As Area, ByVal conEncabezado As Boolean, ByVal nombre As String)
            Me.Hoja = hoja
            Me.Zona = zona
            Me.ConEncabezado = conEncabezado
            Name = nombre
        End Sub

        Public Property Name As String
        ''' <summary>Style name as in Excel, e.g. "TableStyleLight8" (default TableStyleMedium2).</summary>
        Public Property TableStyle As Object = "TableStyleMedium2"

        Public ReadOnly Property Range As Range
            Get
                Return New Range(Hoja, {Zona}, TipoRango.Celdas)
            End Get
        End Property

        Public ReadOnly Property HeaderRowRange As Range
            Get
                If Not ConEncabezado Then Return Nothing
                Return New Range(Hoja, {New Area(Zona.R1, Zona.C1, Zona.R1, Zona.C2)}, TipoRango.Celdas)
            End Get
        End Property

        Public ReadOnly Property DataBodyRange As Range
            Get
                Dim r1 = If(ConEncabezado, Zona.R1 + 1, Zona.R1)
                If r1 > Zona.R2 Then Return Nothing
                Return New Range(Hoja, {New Area(r1, Zona.C1, Zona.R2, Zona.C2)}, TipoRango.Celdas)
            End Get
        End Property

        Public ReadOnly Property ListColumns As New ListColumns(Me)
    End Class

    Public Class ListColumns
        Private ReadOnly _tabla As ListObject

        Friend Sub New(ByVal tabla As ListObject)
            _tabla = tabla
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Object) As ListColumn
            Get
                ' Only numeric indexes work here, and a column name fails in CInt. Excel's
                ' ListColumns.Item also accepts a column's name.
                Dim i = CInt(Index)
                If i < 1 OrElse i > _tabla.Zona.Columnas Then Throw Xl.Fallo("Subíndice fuera del intervalo.")
                Return New ListColumn(_tabla, _tabla.Zona.C1 + i - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _tabla.Zona.Columnas
            End Get
        End Property
    End Class

    Public Class ListColumn
        Private ReadOnly _tabla As ListObject
        Private ReadOnly _col As Integer

        Friend Sub New(ByVal tabla As ListObject, ByVal col As Integer)
            _tabla = tabla
            _col = col
        End Sub

        Public ReadOnly Property Range As Range
            Get
                Return New Range(_tabla.Hoja, {New Area(_tabla.Zona.R1, _col, _tabla.Zona.R2, _col)}, TipoRango.Celdas)
            End Get
        End Property

        Public ReadOnly Property DataBodyRange As Range
            Get
                Dim r1 = If(_tabla.ConEncabezado, _tabla.Zona.R1 + 1, _tabla.Zona.R1)
                If r1 > _tabla.Zona.R2 Then Return Nothing
                Return New Range(_tabla.Hoja, {New Area(r1, _col, _tabla.Zona.R2, _col)}, TipoRango.Celdas)
            End Get
        End Property
    End Class

    Public Class Hyperlinks
        Private ReadOnly _hoja As Worksheet

        Friend Sub New(ByVal hoja As Worksheet)
            _hoja = hoja
        End Sub

        ''' <summary>A link on Anchor's first cell, to Address (a file or URL) or, with Address "",
        ''' to SubAddress (a place in the book, e.g. 'Hoja 2'!A1); the cell shows TextToDisplay.</summary>
        Public Function Add(ByVal Anchor As Object, ByVal Address As String, Optional ByVal SubAddress As Object = Nothing,
                            Optional ByVal ScreenTip As Object = Nothing, Optional ByVal TextToDisplay As Object = Nothing) As Hyperlink
            ' Anchor must be a Range here, or DirectCast throws. Excel also accepts a Shape as a
            ' hyperlink's anchor.
            Dim celda = DirectCast(Anchor, Range).Areas(0)
            Dim h As New Hyperlink With {.Fila = celda.R1, .Columna = celda.C1, .Address = If(Address, ""),
                                         .SubAddress = If(Xl.Falta(SubAddress), "", CStr(SubAddress)),
                                         .ScreenTip = If(Xl.Falta(ScreenTip), "", CStr(ScreenTip))}
            h.TextToDisplay = If(Xl.Falta(TextToDisplay), If(h.Address <> "", h.Address, h.SubAddress), CStr(TextToDisplay))
            _hoja.Enlaces.RemoveAll(Function(x) x.Fila = h.Fila AndAlso x.Columna = h.Columna)
            _hoja.Enlaces.Add(h)
            _hoja.Celdas(Worksheet.Clave(h.Fila, h.Columna)) = New Celda With {.Valor = h.TextToDisplay}
            Return h
        End Function
    End Class

    Public Class Hyperlink
        Friend Fila, Columna As Integer
        Public Property Address As String
        Public Property SubAddress As String
        Public Property ScreenTip As String
        Public Property TextToDisplay As String
    End Class

End Namespace
