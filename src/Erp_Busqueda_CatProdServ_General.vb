' Searches the c_claveprodserv catalog by one word or several comma-separated words and shows the
' matches as a colour-coded tree. Selecting a node copies its key to the clipboard and to
' glb_c_claveprodserv_articulo. A click on CmdRefrescar, or Enter in the filter box, validates the
' text and calls CargaClavesProdServTipoZ. That method first asks CuentaXmlConsulta for an
' expected row count to size the progress bar, then reads the level 4 matches plus their level 3
' parents and places each row under the node named after its description prefix. Nodes are added
' through MasNodo and MasNodos, which use Invoke when called off the UI thread, and the exit and
' abort buttons stop the thread in HiloCarga1 while it is Running.
Imports System.Data.SqlClient
Imports System.Threading

Public Class Erp_Busqueda_CatProdServ_General

    ''' <summary>
    ''' Thread checked by the exit and abort handlers; they abort it only while its state is
    ''' Running, then set the field to Nothing.
    ''' </summary>
    Private HiloCarga1 As Thread
    ''' <summary>
    ''' Rows turned into nodes by the current load; reset to zero at the start of each load and
    ''' shown in the progress bar, the live counter and the window title.
    ''' </summary>
    Private ContadorNodos As Integer

    ''' <summary>
    ''' Delegate shapes that let MasNodo and MasNodos call themselves again on the UI thread through
    ''' Me.Invoke.
    ''' </summary>
    Private Delegate Sub MasNodo_Delegate(ByRef Nodo As TreeNode)
    Private Delegate Sub MasNodos_Delegate(ByVal Nodos As TreeNodeCollection, ByVal Nodo As TreeNode)

    Private Sub Erp_Busqueda_CatProdServ_General_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        ' Keeps the tree filling the form above the bottom panel with a 3-pixel gap; On Error
        ' Resume Next ignores any error raised by this assignment.
        TreeViewClaves.Height = Me.Height - Panel_inferior.Height - 3
    End Sub

    Private Sub Erp_Busqueda_CatProdServ_General_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo ErrorCarga
        Me.DoubleBuffered = True
        ' CheckForIllegalCrossThreadCalls is a shared property, so this turns off the cross-thread
        ' check for every control in the process, not only for this form.
        Control.CheckForIllegalCrossThreadCalls = False
        ' The bar starts out full and stays that way until a search resets it to zero.
        Barra.Value = Barra.Maximum
        Exit Sub
ErrorCarga:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al cargar valores iniciales de busqueda")
    End Sub

    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles CmdRefrescar.Click
        ' Rejects a blank filter and any trimmed text of two characters or fewer. The length is
        ' that of the whole text, so 'ab,cd' (5 characters) passes even though each word has two.
        If Trim(TxtFiltroBusquedaGeneral.Text) = "" Or Len(Trim(TxtFiltroBusquedaGeneral.Text)) <= 2 Then
            MsgBox("¡Atencion¡ debido a la gran cantidad de claves de productos" + vbCr +
                    "y servicios existentes en el catalogo 'c_claveProdServ' que" + vbCr +
                    "fue proporcionado por el SAT, le recomendamos que utilice" + vbCr +
                    "una o varias palabras de 3 caracteres o mas separadas entre" + vbCr +
                    "si por el signo (,). wsto con la finalidad de que el sistema" + vbCr +
                    "pueda filtrar y mostrar las clases y/o claves relacionadas" + vbCr +
                   "al producto o servicio que se desea localizar.", MsgBoxStyle.Information, "Te recomendamos que especifiques una o Varias palabras claves")
        Else
            Call CargaClavesProdServTipoZ()
        End If
    End Sub

    ''' <summary>
    ''' Estimates how many rows the tree will get as the sum of four counts joined by Union All:
    ''' level 4 matches, level 3 rows sharing the first 6 key characters with a match, and level 2
    ''' and level 1 rows of c_clases_prod_serv sharing the first 4 or 2 description characters with
    ''' a match. Only descripcion is searched here, while the load also searches palabras_similares,
    ''' so the estimate can be lower than the rows actually read. On error it shows the message and
    ''' returns the total reached so far.
    ''' </summary>
    Private Function CuentaXmlConsulta() As Integer
        Dim Cmd1 As SqlCommand
        Dim Dr1 As SqlDataReader
        Dim Registros As Integer = 0
        Dim Cad_Sql1 As String = ""

        On Error GoTo ErrorCuentas
        Cad_Sql1 = ""
        ' The alias Registros names the single column for all four Union All branches, which is
        ' why Dr1!registros can read every row.
        Cad_Sql1 = Cad_Sql1 + " Select CoalEsce(Count(*),0) "
        Cad_Sql1 = Cad_Sql1 + " As Registros "
        Cad_Sql1 = Cad_Sql1 + " From c_claveprodserv  "
        Cad_Sql1 = Cad_Sql1 + " Where descripcion <> '' "
        Cad_Sql1 = Cad_Sql1 + " And nivel In('4')     "

        ' A comma at position 2 or later switches to multi-word mode. With a comma at position 1
        ' (InStr returns 1) or no comma, the whole text becomes @Filtro, so ',abc' is searched
        ' literally, comma included.
        If InStr(Trim(TxtFiltroBusquedaGeneral.Text), ",", CompareMethod.Text) >= 2 Then
            Dim X As Integer = 0

            Dim Vec_FRaiz1 As String()
            Vec_FRaiz1 = Split(Trim(TxtFiltroBusquedaGeneral.Text), ",")
            Dim Cad_New As String = ""

            Me.Cursor = Cursors.WaitCursor
            Cad_Sql1 = Cad_Sql1 + " And ("
            ' Each non-empty word adds a LIKE on @P plus its index in the split array, so the
            ' indexes can skip: 'abc,,def' uses @P0 and @P2. Every term ends with OR, and the
            ' pattern appended after the loop takes that last OR and closes the group.
            For X = 0 To UBound(Vec_FRaiz1)
                If Trim(Vec_FRaiz1(X)) <> "" Then
                    Cad_New = " descripcion Like ('%' + @P" & X & " + '%') OR "
                    Cad_Sql1 = Cad_Sql1 + Cad_New
                End If
            Next
            ' With no wildcards this pattern only matches a description equal to that exact text;
            ' its role is to end the OR chain built above.
            Cad_Sql1 = Cad_Sql1 + " descripcion Like ('XXX999HHH') ) "
        Else
            Cad_Sql1 = Cad_Sql1 + " And descripcion Like ('%' + @Filtro + '%')    "
        End If

        ' The next three blocks repeat the same filter inside an IN subquery, so parent rows are
        ' counted only when they share a key or description prefix with a level 4 match.
        Cad_Sql1 = Cad_Sql1 + " Union All         "
        Cad_Sql1 = Cad_Sql1 + " Select Count(*)   "
        Cad_Sql1 = Cad_Sql1 + " From c_claveprodserv      "
        Cad_Sql1 = Cad_Sql1 + " Where descripcion <> ''   "
        Cad_Sql1 = Cad_Sql1 + " And nivel In ('3')        "
        Cad_Sql1 = Cad_Sql1 + " And SubString(c_claveprodserv, 1, 6) In   "
        Cad_Sql1 = Cad_Sql1 + " (  Select SubString(c_claveprodserv,1,6)  "
        Cad_Sql1 = Cad_Sql1 + " From c_claveprodserv      "
        Cad_Sql1 = Cad_Sql1 + " Where descripcion <> ''   "
        Cad_Sql1 = Cad_Sql1 + " And nivel In('4')         "

        If InStr(Trim(TxtFiltroBusquedaGeneral.Text), ",", CompareMethod.Text) >= 2 Then
            Dim X As Integer = 0

            Dim Vec_FRaiz1 As String()
            Vec_FRaiz1 = Split(Trim(TxtFiltroBusquedaGeneral.Text), ",")
            Dim Cad_New As String = ""

            Me.Cursor = Cursors.WaitCursor
            Cad_Sql1 = Cad_Sql1 + " And ("
            For X = 0 To UBound(Vec_FRaiz1)
                If Trim(Vec_FRaiz1(X)) <> "" Then
                    Cad_New = " descripcion Like ('%' + @P" & X & " + '%') OR "
                    Cad_Sql1 = Cad_Sql1 + Cad_New
                End If
            Next
            ' Two parentheses close here: one for the OR group and one for the IN subquery opened
            ' above. The single-word branch below closes the subquery the same way.
            Cad_Sql1 = Cad_Sql1 + " descripcion Like 'XXX999HHH')) "
        Else
            Cad_Sql1 = Cad_Sql1 + " And descripcion Like ('%' + @Filtro + '%') )  "
        End If

        Cad_Sql1 = Cad_Sql1 + " Union All Select Count(*) "
        Cad_Sql1 = Cad_Sql1 + " From c_clases_prod_serv   "
        Cad_Sql1 = Cad_Sql1 + " Where descripcion <> ''   "
        Cad_Sql1 = Cad_Sql1 + " And nivel In ('2')        "
        ' Level 2 rows are matched on the first 4 characters of their own description against the
        ' first 4 of matching level 4 descriptions; the level 1 block below does the same with 2
        ' characters.
        Cad_Sql1 = Cad_Sql1 + " And SubString(descripcion, 1, 4) In       "
        Cad_Sql1 = Cad_Sql1 + " (  Select SubString(descripcion,1,4)      "
        Cad_Sql1 = Cad_Sql1 + " From c_claveprodserv      "
        Cad_Sql1 = Cad_Sql1 + " Where descripcion <> ''   "
        Cad_Sql1 = Cad_Sql1 + " And nivel In('4')         "

        If InStr(Trim(TxtFiltroBusquedaGeneral.Text), ",", CompareMethod.Text) >= 2 Then
            Dim X As Integer = 0

            Dim Vec_FRaiz1 As String()
            Vec_FRaiz1 = Split(Trim(TxtFiltroBusquedaGeneral.Text), ",")
            Dim Cad_New As String = ""

            Me.Cursor = Cursors.WaitCursor
            Cad_Sql1 = Cad_Sql1 + " And ("
            For X = 0 To UBound(Vec_FRaiz1)
                If Trim(Vec_FRaiz1(X)) <> "" Then
                    Cad_New = " descripcion Like ('%' + @P" & X & " + '%') OR "
                    Cad_Sql1 = Cad_Sql1 + Cad_New
                End If
            Next
            Cad_Sql1 = Cad_Sql1 + " descripcion Like 'XXX999HHH' )) "
        Else
            Cad_Sql1 = Cad_Sql1 + " And descripcion Like ('%' + @Filtro + '%') )   "
        End If

        Cad_Sql1 = Cad_Sql1 + " Union All Select Count(*) "
        Cad_Sql1 = Cad_Sql1 + " From c_clases_prod_serv   "
        Cad_Sql1 = Cad_Sql1 + " Where descripcion <> ''   "
        Cad_Sql1 = Cad_Sql1 + " And nivel In ('1')        "
        Cad_Sql1 = Cad_Sql1 + " And SubString(descripcion,1,2) In     "
        Cad_Sql1 = Cad_Sql1 + "(  Select SubString(descripcion, 1, 2) "
        Cad_Sql1 = Cad_Sql1 + " From c_claveprodserv      "
        Cad_Sql1 = Cad_Sql1 + " Where descripcion <> ''   "
        Cad_Sql1 = Cad_Sql1 + " And nivel In('4')         "

        If InStr(Trim(TxtFiltroBusquedaGeneral.Text), ",", CompareMethod.Text) >= 2 Then
            Dim X As Integer = 0

            Dim Vec_FRaiz1 As String()
            Vec_FRaiz1 = Split(Trim(TxtFiltroBusquedaGeneral.Text), ",")
            Dim Cad_New As String = ""

            Me.Cursor = Cursors.WaitCursor
            Cad_Sql1 = Cad_Sql1 + " And ("
            For X = 0 To UBound(Vec_FRaiz1)
                If Trim(Vec_FRaiz1(X)) <> "" Then
                    Cad_New = " descripcion Like ('%' + @P" & X & " + '%') OR "
                    Cad_Sql1 = Cad_Sql1 + Cad_New
                End If
            Next
            Cad_Sql1 = Cad_Sql1 + " descripcion Like 'XXX999HHH' )) "
        Else
            Cad_Sql1 = Cad_Sql1 + " And descripcion Like ('%' + @Filtro + '%') )   "
        End If

        Registros = 0
        ' The user text reaches SQL Server only through parameters, and the query text carries
        ' only parameter indexes. @Filtro and one @P per split element, empty or not, are always
        ' added, even when the query uses only some of them.
        Cmd1 = New SqlCommand(Cad_Sql1, Glb_cnnServer)
        Cmd1.Parameters.AddWithValue("@Filtro", Trim(TxtFiltroBusquedaGeneral.Text))
        Dim Vec_Param As String() = Split(Trim(TxtFiltroBusquedaGeneral.Text), ",")
        For NumParam As Integer = 0 To UBound(Vec_Param)
            Cmd1.Parameters.AddWithValue("@P" & NumParam, Trim(Vec_Param(NumParam)))
        Next

        Dr1 = Cmd1.ExecuteReader()
        ' Each Union All branch returns one row, so the loop sums up to four counts.
        If Dr1.HasRows Then
            Do While Dr1.Read
                Registros = Registros + Convert.ToInt32(Valor(Dr1!registros))
            Loop
        End If
        Dr1.Close()
        Cmd1.Dispose()
        Return Registros
ErrorCuentas:
        ' The reader is closed only if it was opened before the error.
        If Dr1 IsNot Nothing Then Dr1.Close()
        Cmd1.Dispose()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al contar claves de productos y sevicios")
        Return Registros
    End Function

    ''' <summary>
    ''' Runs the search on the calling thread and fills TreeViewClaves. The rows are a Union of the
    ''' matching level 4 rows and the level 3 rows whose first 6 key characters equal those of a
    ''' match. The tree is built in read order, and each row goes under the first existing node
    ''' named after the first 6, 4 or 2 characters of its description. Buttons are disabled during
    ''' the read and restored on every exit path, including the no-rows and error paths.
    ''' </summary>
    Private Sub CargaClavesProdServTipoZ()
        Dim FecInicial As Date
        Dim FecFinal As Date

        Dim Cmd1 As SqlCommand
        Dim Dr1 As SqlDataReader
        Dim SegundosInt As Integer
        Dim ClavesSeg As Double
        Dim Cad_Sql1 As String = ""

        On Error GoTo ErrCuentaACliente
        Cad_Sql1 = " Select tipo, nivel, descripcion , c_unidad, palabras_similares "
        Cad_Sql1 = Cad_Sql1 + " From c_claveprodserv      "
        Cad_Sql1 = Cad_Sql1 + " Where descripcion <> ''   "
        Cad_Sql1 = Cad_Sql1 + " And nivel In('4')         "

        ' Same multi-word rule as in CuentaXmlConsulta, except that each word is matched against
        ' both descripcion and palabras_similares. For example, 'abc, def' gives @P0='abc' and
        ' @P1='def', and a row matches when either column contains either word.
        If InStr(Trim(TxtFiltroBusquedaGeneral.Text), ",", CompareMethod.Text) >= 2 Then
            Dim X As Integer = 0

            Dim Vec_FRaiz1 As String()
            Vec_FRaiz1 = Split(Trim(TxtFiltroBusquedaGeneral.Text), ",")
            Dim Cad_New As String = ""

            Me.Cursor = Cursors.WaitCursor
            Cad_Sql1 = Cad_Sql1 + " And ( "
            For X = 0 To UBound(Vec_FRaiz1)
                If Trim(Vec_FRaiz1(X)) <> "" Then
                    Cad_New = " descripcion Like ('%' + @P" & X & " + '%') OR                        "
                    Cad_New += " palabras_similares Like ('%' + @P" & X & " + '%') OR     "
                    Cad_Sql1 = Cad_Sql1 + Cad_New
                End If
            Next
            Cad_Sql1 = Cad_Sql1 + " descripcion Like ('XXX999HHH')) "
        Else
            ' An empty text skips the filter entirely and would return every level 4 row;
            ' CmdRefrescar never calls this with fewer than 3 characters.
            If Trim(TxtFiltroBusquedaGeneral.Text) <> "" Then
                Cad_Sql1 = Cad_Sql1 + " And (descripcion Like ('%' + @Filtro + '%')                "
                Cad_Sql1 = Cad_Sql1 + " or palabras_similares Like ('%' + @Filtro + '%'))          "
            End If
        End If

        ' Union without All drops duplicate rows, so a level 3 parent reached through several
        ' matching children appears once.
        Cad_Sql1 = Cad_Sql1 + " Union "
        Cad_Sql1 = Cad_Sql1 + " Select tipo, nivel,descripcion , c_unidad, palabras_similares  "
        Cad_Sql1 = Cad_Sql1 + " From c_claveprodserv      "
        Cad_Sql1 = Cad_Sql1 + " Where descripcion <> ''   "
        Cad_Sql1 = Cad_Sql1 + " And nivel In ('3')        "
        Cad_Sql1 = Cad_Sql1 + " And SubString(c_claveprodserv,1,6) In ( "
        Cad_Sql1 = Cad_Sql1 + " Select SubString(c_claveprodserv,1,6)   "
        Cad_Sql1 = Cad_Sql1 + " From c_claveprodserv      "
        Cad_Sql1 = Cad_Sql1 + " Where descripcion <> ''   "
        Cad_Sql1 = Cad_Sql1 + " And nivel In('4')         "

        If InStr(Trim(TxtFiltroBusquedaGeneral.Text), ",", CompareMethod.Text) >= 2 Then
            Dim X As Integer = 0

            Dim Vec_FRaiz1 As String()
            Vec_FRaiz1 = Split(Trim(TxtFiltroBusquedaGeneral.Text), ",")
            Dim Cad_New As String = ""

            Me.Cursor = Cursors.WaitCursor
            Cad_Sql1 = Cad_Sql1 + " And ("
            For X = 0 To UBound(Vec_FRaiz1)
                If Trim(Vec_FRaiz1(X)) <> "" Then
                    Cad_New = " descripcion Like ('%' + @P" & X & " + '%') OR                        "
                    Cad_New += " palabras_similares Like ('%' + @P" & X & " + '%') OR     "
                    Cad_Sql1 = Cad_Sql1 + Cad_New
                End If
            Next
            Cad_Sql1 = Cad_Sql1 + " descripcion Like 'XXX999HHH') "
        Else
            If Trim(TxtFiltroBusquedaGeneral.Text) <> "" Then
                Cad_Sql1 = Cad_Sql1 + " And (descripcion Like ('%' + @Filtro + '%')           "
                Cad_Sql1 = Cad_Sql1 + " or palabras_similares Like ('%' + @Filtro + '%'))     "
            End If
        End If

        ' Closes the IN subquery opened in the level 3 block; in the multi-word branch the closing
        ' pattern only closed the OR group.
        Cad_Sql1 = Cad_Sql1 + " And descripcion <> 'XXX999HHH' )   "
        ' Order By applies to the whole Union. A child finds its parent only if the parent's node
        ' was created from an earlier row; otherwise all three lookups fail and the row becomes a
        ' top-level node.
        Cad_Sql1 = Cad_Sql1 + " Order By tipo, descripcion         "

        FecInicial = Date.Now
        FecFinal = Date.Now

        Me.Cursor = Cursors.WaitCursor
        ContadorNodos = 0
        Barra.Value = 0
        ' The expected count sizes the bar before any row is read; the loop enlarges it if more
        ' rows arrive.
        Barra.Maximum = CuentaXmlConsulta()
        CmdRefrescar.Enabled = False
        CmdLimpiarDatos.Enabled = False
        BtnAbortar.Enabled = True
        CmdSalir.Enabled = False
        ' The tree stays hidden while nodes are added and is shown again once it is filled.
        TreeViewClaves.Visible = False
        TreeViewClaves.Nodes.Clear()

        TextoEspera.Width = Me.Width - 20
        TxtContadorNodos.Width = Me.Width - 20
        TextoEspera.Visible = True
        TxtContadorNodos.Visible = True
        ' Refresh paints the wait labels immediately, because the read loop below keeps the
        ' calling thread busy.
        TextoEspera.Refresh()
        TxtContadorNodos.Refresh()
        Dim NodoDefault As New TreeNode

        Cmd1 = New SqlCommand(Cad_Sql1, Glb_cnnServer)
        Cmd1.Parameters.AddWithValue("@Filtro", Trim(TxtFiltroBusquedaGeneral.Text))
        Dim Vec_Param As String() = Split(Trim(TxtFiltroBusquedaGeneral.Text), ",")
        For NumParam As Integer = 0 To UBound(Vec_Param)
            Cmd1.Parameters.AddWithValue("@P" & NumParam, Trim(Vec_Param(NumParam)))
        Next
        Dr1 = Cmd1.ExecuteReader()
        ' With no rows, this restores the controls that the setup above disabled and hid, then
        ' exits before any tree logic runs.
        If Dr1.HasRows = False Then
            Me.Cursor = Cursors.Default
            Dr1.Close()
            Cmd1.Dispose()
            CmdRefrescar.Enabled = True
            CmdSalir.Enabled = True
            CmdLimpiarDatos.Enabled = True
            BtnAbortar.Enabled = False
            TextoEspera.Visible = False
            TxtContadorNodos.Visible = False
            TreeViewClaves.Visible = True
            MsgBox("No se encontraron coincidencias para el producto o servicio" + vbCr +
                   "a buscar, intenta reducir el criterio o realizar otraa busqueda.", MsgBoxStyle.Information, "Sin resultados en la busqueda de claves de productos y servicios")
            Exit Sub
        End If

        Do While Dr1.Read
            Dim NodoGen As TreeNode = Nothing

            ' Lookups go from the longest prefix to the shortest, so a row attaches to the deepest
            ' existing ancestor. A description starting '12345678' is tried first under a node
            ' named '123456', then '1234', then '12'.
            If NodoGen Is Nothing Then
                NodoGen = FindNodeByName(TreeViewClaves, Mid(Trim(Dr1!descripcion.ToString), 1, 6))
            End If
            If NodoGen Is Nothing Then
                NodoGen = FindNodeByName(TreeViewClaves, Mid(Trim(Dr1!descripcion.ToString), 1, 4))
            End If
            If NodoGen Is Nothing Then
                NodoGen = FindNodeByName(TreeViewClaves, Mid(Trim(Dr1!descripcion.ToString), 1, 2))
            End If
            ' A row with no existing ancestor becomes a top-level node. It is added before its
            ' Name and Text are set, and the properties set afterwards apply to that same node
            ' already in the tree. The name length follows the level: 2, 4, 6 or 8 characters.
            If NodoGen Is Nothing Then
                Dim NodoSinRef As New TreeNode
                MasNodo(NodoSinRef)
                ' Trim returns a string, and Select Case compares it with the numeric cases
                ' through VB's implicit conversion, so '4' matches Case 4.
                Select Case Trim(Dr1!nivel)
                    Case 1
                        NodoSinRef.Name = Mid(Trim(Dr1!descripcion.ToString), 1, 2)
                        NodoSinRef.Text = Trim(Dr1!descripcion)
                        NodoSinRef.ForeColor = Color.Black
                    Case 2
                        NodoSinRef.Name = Mid(Trim(Dr1!descripcion.ToString), 1, 4)
                        NodoSinRef.Text = Trim(Dr1!descripcion)
                        NodoSinRef.ForeColor = Color.Green
                    Case 3
                        NodoSinRef.Name = Mid(Trim(Dr1!descripcion.ToString), 1, 6)
                        ' Levels 3 and 4 show the unit (UM) and palabras_similares (PS) after the
                        ' description; levels 1 and 2 show the description only.
                        NodoSinRef.Text = Trim(Dr1!descripcion & " / UM: " & Trim(Dr1!c_unidad) & " / PS: " & Trim(Dr1!palabras_similares))
                        NodoSinRef.ForeColor = Color.Red
                    Case 4
                        NodoSinRef.Name = Mid(Trim(Dr1!descripcion.ToString), 1, 8)
                        NodoSinRef.Text = Trim(Dr1!descripcion & " / UM: " & Trim(Dr1!c_unidad) & " / PS: " & Trim(Dr1!palabras_similares))
                        NodoSinRef.ForeColor = Color.Blue
                    Case Else
                        NodoSinRef.Name = Mid(Trim(Dr1!descripcion.ToString), 1, 0)
                        NodoSinRef.Text = Trim(Dr1!descripcion & " / UM: " & Trim(Dr1!c_unidad) & " / PS: " & Trim(Dr1!palabras_similares))
                        NodoSinRef.ForeColor = Color.Red
                End Select
            Else
                Dim vNodos As TreeNodeCollection = NodoGen.Nodes
                Dim vNodo As New TreeNode

                Select Case Trim(Dr1!nivel)
                    Case 1
                        vNodo.Name = Mid(Trim(Dr1!descripcion), 1, 2)
                        vNodo.Text = Trim(Dr1!descripcion)
                        ' After the add, the node is fetched back by key. The string indexer of
                        ' TreeNodeCollection returns the first child with that Name, and the
                        ' colour is set on that node.
                        MasNodos(vNodos, vNodo)
                        vNodo = vNodos(Mid(Trim(Dr1!descripcion), 1, 2))
                        vNodo.ForeColor = Color.Black
                    Case 2
                        vNodo.Name = Mid(Trim(Dr1!descripcion), 1, 4)
                        vNodo.Text = Trim(Dr1!descripcion)
                        MasNodos(vNodos, vNodo)
                        vNodo = vNodos(Mid(Trim(Dr1!descripcion), 1, 4))
                        vNodo.ForeColor = Color.Green
                    Case 3
                        vNodo.Name = Mid(Trim(Dr1!descripcion), 1, 6)
                        vNodo.Text = Trim(Dr1!descripcion & " / UM: " & Trim(Dr1!c_unidad) & " / PS: " & Trim(Dr1!palabras_similares))
                        MasNodos(vNodos, vNodo)
                        vNodo = vNodos(Mid(Trim(Dr1!descripcion), 1, 6))
                        vNodo.ForeColor = Color.Red
                    Case 4
                        vNodo.Name = Mid(Trim(Dr1!descripcion), 1, 8)
                        vNodo.Text = Trim(Dr1!descripcion & " / UM: " & Trim(Dr1!c_unidad) & " / PS: " & Trim(Dr1!palabras_similares))
                        MasNodos(vNodos, vNodo)
                        vNodo = vNodos(Mid(Trim(Dr1!descripcion), 1, 8))
                        vNodo.ForeColor = Color.Blue
                    Case Else
                        vNodo.Name = Mid(Trim(Dr1!descripcion), 1, 8)
                        vNodo.Text = Trim(Dr1!descripcion & " / UM: " & Trim(Dr1!c_unidad) & " / PS: " & Trim(Dr1!palabras_similares))
                        MasNodos(vNodos, vNodo)
                        vNodo = vNodos(Mid(Trim(Dr1!descripcion), 1, 8))
                        vNodo.ForeColor = Color.Red
                End Select
            End If
            ' Grows the bar when the estimate was too low, so Value never exceeds Maximum. For
            ' example, with Maximum 10, the 11th row sets Maximum to 12 and Value to 11.
            ContadorNodos += 1
            If Barra.Maximum < ContadorNodos Then
                Barra.Maximum = ContadorNodos + 1
                Barra.Value = ContadorNodos
            Else
                Barra.Value = ContadorNodos
            End If
            ' The counter is repainted on every row, because the loop does not yield to the
            ' message loop.
            TxtContadorNodos.Text = Format(Date.Now, "HH:mm:ss") & " Contando Resultados ( " & ContadorNodos & " )"
            TxtContadorNodos.Refresh()
            FecFinal = Date.Now()
        Loop
        Barra.Value = Barra.Maximum
        SegundosInt = DateDiff(DateInterval.Second, FecInicial, FecFinal)
        If SegundosInt = 0 Then SegundosInt = 1
        ' The count is divided by at least one second, because SegundosInt was raised to 1 when
        ' the read took under a second.
        ClavesSeg = Convert.ToInt32(Valor(ContadorNodos / SegundosInt))

        ' Every level is expanded so that all matches are visible without clicking.
        TreeViewClaves.ExpandAll()

        CmdRefrescar.Enabled = True
        CmdLimpiarDatos.Enabled = True
        BtnAbortar.Enabled = False
        CmdSalir.Enabled = True
        TextoEspera.Visible = False
        TxtContadorNodos.Visible = False
        TreeViewClaves.Visible = True
        Me.Cursor = Cursors.Default

        Dr1.Close()
        Cmd1.Dispose()
        ' The window title keeps the number of rows loaded until the next search.
        Me.Text = "Busqueda de codigos de productos y servicios en el catalogo del SAT : (" & ContadorNodos & ") claves localizadas"
        Exit Sub
ErrCuentaACliente:
        ' The error path restores the same controls as the success path before showing the
        ' message.
        If Dr1 IsNot Nothing Then Dr1.Close()
        Cmd1.Dispose()
        CmdRefrescar.Enabled = True
        CmdSalir.Enabled = True
        CmdLimpiarDatos.Enabled = True
        BtnAbortar.Enabled = False
        TextoEspera.Visible = False
        TxtContadorNodos.Visible = False
        TreeViewClaves.Visible = True
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( CargaClavesProdServTipoZ )")
    End Sub

    ''' <summary>
    ''' Adds a top-level node. When called from another thread it uses Invoke, which waits until the
    ''' UI thread has finished the add.
    ''' </summary>
    Public Sub MasNodo(ByRef Nodo As TreeNode)
        If Me.InvokeRequired Then
            Me.Invoke(New MasNodo_Delegate(AddressOf MasNodo), Nodo)

        Else
            Me.TreeViewClaves.Nodes.Add(Nodo)
        End If
    End Sub

    ''' <summary>
    ''' Same as MasNodo, but adds to the given collection, so callers can place a node under any
    ''' parent.
    ''' </summary>
    Public Sub MasNodos(ByVal Nodos As TreeNodeCollection, ByVal Nodo As TreeNode)
        If Me.InvokeRequired Then
            Me.Invoke(New MasNodos_Delegate(AddressOf MasNodos), Nodos, Nodo)

        Else
            Nodos.Add(Nodo)
        End If
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Try
            ' Aborts only while the state is exactly Running; other states, such as WaitSleepJoin,
            ' skip the abort and the form closes anyway.
            If Not IsNothing(HiloCarga1) Then
                If HiloCarga1.ThreadState = ThreadState.Running Then
                    TreeViewClaves.Visible = True
                    CmdRefrescar.Enabled = True
                    CmdLimpiarDatos.Enabled = True
                    BtnAbortar.Enabled = False
                    Me.Cursor = Cursors.Default
                    HiloCarga1.Abort()
                    HiloCarga1 = Nothing
                End If
            End If
            ' The selected key is cleared on this exit, in both the normal path and the error
            ' path.
            glb_c_claveprodserv_articulo = ""
            Me.Close()
        Catch ex As Exception
            glb_c_claveprodserv_articulo = ""
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al cancelar la busqueda de claves de productos")
            Me.Close()
        End Try
    End Sub

    Private Sub BtnAbortar_Click(sender As Object, e As EventArgs) Handles BtnAbortar.Click
        Try
            If Not IsNothing(HiloCarga1) Then
                ' Asks for confirmation before aborting, and No leaves the search running. If the
                ' thread exists but is not Running, nothing happens and no message is shown.
                If HiloCarga1.ThreadState = ThreadState.Running Then
                    If MsgBox("En este momento se esta realizando la busqueda de claves de" + vbCr +
                              "productos y servicios del catalogo proporcionado por el SAT." + vbCr +
                              "si cancelas la busqueda podrian omitirse algunos resultados" + vbCr +
                              "¿Deseas cancelar la busqueda que se esta realizando actualmente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirma la cancelacion de la busqueda actual") = MsgBoxResult.No Then
                        Exit Sub
                    Else
                        TreeViewClaves.Visible = True
                        CmdRefrescar.Enabled = True
                        CmdLimpiarDatos.Enabled = True
                        BtnAbortar.Enabled = False
                        Me.Cursor = Cursors.Default
                        HiloCarga1.Abort()
                        HiloCarga1 = Nothing
                    End If
                End If
            Else
                ' This message appears only when HiloCarga1 is Nothing.
                MsgBox("En este momento no se esta realizando ninguna busqueda de claves")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al cancelar la busqueda de claves de productos")
        End Try
    End Sub

    ''' <summary>
    ''' Clears only the filter and the tree; glb_c_claveprodserv_articulo and the window title keep
    ''' their last values.
    ''' </summary>
    Private Sub CmdLimpiarDatos_Click(sender As Object, e As EventArgs) Handles CmdLimpiarDatos.Click
        TxtFiltroBusquedaGeneral.Text = ""
        TreeViewClaves.Nodes.Clear()
        TxtFiltroBusquedaGeneral.Focus()
    End Sub

    Private Sub TreeViewClaves_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeViewClaves.AfterSelect
        ' Reads characters 5 and 6 of the node text. When they are '00', the clipboard and the
        ' global key are emptied. For example, text '12345678 / UM: ...' gives '56', so '12345678'
        ' is copied, while '12340000 ...' gives '00' and clears both.
        If Mid(Trim(TreeViewClaves.SelectedNode.Text), 5, 2) <> "00" Then
            Clipboard.SetDataObject(Mid(Trim(TreeViewClaves.SelectedNode.Text), 1, 8))
            glb_c_claveprodserv_articulo = Mid(Trim(TreeViewClaves.SelectedNode.Text), 1, 8)
        Else
            Clipboard.SetDataObject("")
            glb_c_claveprodserv_articulo = ""
        End If
    End Sub

    Private Sub TxtFiltroBusquedaGeneral_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtFiltroBusquedaGeneral.KeyUp
        ' Enter runs the same validation and search as the refresh button.
        If e.KeyCode = Keys.Enter Then
            CmdRefrescar_Click(sender, e)
        End If
    End Sub

End Class
