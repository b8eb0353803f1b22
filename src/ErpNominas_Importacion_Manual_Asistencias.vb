Public Class ErpNominas_Importacion_Manual_Asistencias

    ''' <summary>
    ''' These counters hold imported, duplicate and pending rows. They feed the summary messages and
    ''' the results tab.
    ''' </summary>
    Private RegSi As Integer = 0
    Private RegDup As Integer = 0
    Private RegPen As Integer = 0
    ''' <summary>
    ''' These hold the checador number and clock key of the relation currently being added from the
    ''' grid.
    ''' </summary>
    Private Checador As String
    Private Clave_Checador As String
    Public Const MAX_SSR_SMS_CONTENT_SIZE As Integer = 160

    Private Sub FormateaGrid()
        'Funcion que permite formatear las columnas del grid de asistencias para cargar del checador
        On Error GoTo ErrorFormateaGridAsist
        '________________________________________________________________________________________________________
        '
        ' To change the Name of the Column index = 0, first specify the column name in this line as the index Key.
        ' It can default to Column0 only change when we need a good looking name to fit the header.
        '________________________________________________________________________________________________________
        GridUsuariosChecador.Columns("ColContador").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Columns are addressed by their designer Name strings, so renaming a column in the
        ' designer breaks these lines and the lookups by name further down.
        GridUsuariosChecador.Columns("ColClaveChecador").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridUsuariosChecador.Columns("ColFechayHora").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridUsuariosChecador.Columns("ColDeviceId").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridUsuariosChecador.Columns("ColEstatus").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridUsuariosChecador.Columns("ColVerified").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridUsuariosChecador.Columns("ColWorkCode").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        '
        ' Columnas que son pegadas a las de los datos a importar
        GridUsuariosChecador.Columns("ColNumeroChecador").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridUsuariosChecador.Columns("ColEmpleado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridUsuariosChecador.Columns("ColDepartamento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        '
        ' Ajuste de letras y tamaño de tabla
        GridUsuariosChecador.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)
        GridUsuariosChecador.DefaultCellStyle.SelectionBackColor = Color.Khaki
        GridUsuariosChecador.DefaultCellStyle.SelectionForeColor = Color.Black
        Exit Sub
ErrorFormateaGridAsist:
        MsgBox(Err.Description, vbCritical + vbOKOnly, "Error ( FormateaGrid )")
    End Sub

    Private Sub ErpNominas_Importacion_Manual_Asistencias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' PRocedimiento que inicializa los parametros de la pantalla y carga los valores 
        ' obligatorios para realizar seguimientos del funcionamiento del sistema
        '__________________________________________________________________________________
        On Error GoTo ErrorDatosTotalesChecador
        '
        Me.DoubleBuffered = True
        '
        ' Limpiar el grid del checador 
        FormateaGrid()
        '
        'Numero del checador a utilizar
        Rellenar_lista_tabla_valor(CmbNumeroChecador, "nominas_checadores", "Cast(checador as varchar(3)) + '   -   ' + descripcion", False, "ACTIVO", "glb_usuario_hosting = '" & Trim(glb_usuario_hosting) & "'", "asc", 999, "", False, "")
        ' Selecting the first item also raises SelectedIndexChanged, which fills in the default
        ' file path.
        If CmbNumeroChecador.Items.Count >= 1 Then
            CmbNumeroChecador.SelectedIndex = 0
        End If
        Exit Sub
ErrorDatosTotalesChecador:
        MsgBox(Err.Description, vbCritical + vbOKOnly, "Error al cargar los valores de las asistencias")
    End Sub

    Private Sub BtnCargarAsistencias_Click(sender As Object, e As EventArgs) Handles BtnCargarAsistencias.Click
        'Procedimiento que permite leer el archivo .dat que se descarga del checador
        'Carga los datos en un grid para ser verrificados y despues grabados al servidor
        '_______________________________________________________________________________
        On Error GoTo ErrorTomaAsistencias
        '
        Dim Archivo As System.IO.FileStream
        Dim nombrearchivo As String
        Dim buffer() As Byte
        Dim Long_archivo As Integer
        Dim PIN2 As String = ""
        Dim Time_second As Date
        Dim DeviceID As String = ""
        Dim Status As String = ""
        Dim Verified As String = ""
        Dim WorkCode As String = ""
        ' Validaciones de la importacion del archivo .Dat
        If Trim(CmbNumeroChecador.Text) = "" Then
            MsgBox("¡¡ Atencion ¡¡ no has seleccionado el numero del checador," & Chr(13) & "El sistema no podra cargar los nombres de los empleados" &
                    Chr(13) & "ya que debe de buscarlos en la tabla de la relacion de" & Chr(13) &
                    "claves de checador con las claves de los empleados," & Chr(13) &
                    "Verifica que esten activos y cargados los numero de" & Chr(13) &
                    "los checadores que usan para marcar las asistencias.", vbCritical + vbOKOnly, "Debes de seleccionar el numero del checador")
            Exit Sub
        End If
        ' Verifica que exista el numero del checador seleccionado en la tabla de checadores
        If ExisteValorTabla("nominas_checadores", "checador = '" & Valor_Int(Mid(Trim(CmbNumeroChecador.Text), 1, 3)) & "' And glb_usuario_hosting = '" & Trim(glb_usuario_hosting) & "'", Nothing) <> 1 Then
            MsgBox("¡¡¡ Atencion ¡¡¡ no se localizo el numero de checador," & Chr(13) & "El sistema no podra cargar los nombres de los empleados" &
                    Chr(13) & "ya que debe de buscarlos en la tabla de la relacion de" & Chr(13) &
                    "claves de checador con las claves de los empleados," & Chr(13) &
                    "Verifica que esten activos y cargados los numero de" & Chr(13) &
                    "los checadores que usan para marcar las asistencias.", vbCritical + vbOKOnly, "Debes de seleccionar el numero del checador")
            Exit Sub
        End If
        '
        nombrearchivo = Trim(TxtRutaArchivoDat.Text)
        ' Verificar que exista el archivo que se intenta importar
        If Not System.IO.File.Exists(nombrearchivo) Then
            MsgBox("El nombre del archivo seleccionado para importar : " & Chr(13) &
                   Trim(nombrearchivo) & Chr(13) & "no existe, verifica que el nombre y la ruta sean los correctos", vbCritical + vbOKOnly,
                    "El archivo .Dat que deseas importar al sistema no existe")
            Exit Sub
        End If
        '
        ' Abre el archivo seleccionado
        Archivo = New System.IO.FileStream(Trim(TxtRutaArchivoDat.Text),
                                           System.IO.FileMode.OpenOrCreate,
                                           System.IO.FileAccess.Read)
        'Almacena en el arreglo el contenido del archivo para su lectura
        buffer = System.IO.File.ReadAllBytes(TxtRutaArchivoDat.Text)
        'Determina la longitud en bytes del archivo a leer
        Long_archivo = System.Convert.ToInt32(Archivo.Length)

        '
        'Borra el contenido del grid de las asistencias del checador
        GridUsuariosChecador.Rows.Clear()
        Dim itmFound As New ListViewItem
        Dim i As Integer = 0
        Dim j As Integer
        Dim OneLogLength As Integer
        '__________________________________________________________
        Barra.Value = 0
        glb_contador = 0
        RegDup = 0
        RegPen = 0
        Cursor = Cursors.WaitCursor
        'a través de un ciclo obtiene la información ...
        For j = i To Long_archivo - 2
            If buffer(j) = 13 And buffer(j + 1) = 10 Then
                ' A record runs from i up to and including the CR LF pair, so its length counts
                ' both end bytes. Example: with i = 0 and the CR at j = 40, the LF is at 41 and
                ' OneLogLength = 40 + 1 + 1 - 0 = 42; the next record then starts at i = 42.
                OneLogLength = j + 1 + 1 - i
                Dim arreglo(OneLogLength - 1) As Byte
                Array.Copy(buffer, i, arreglo, 0, OneLogLength)
                ' A line that could not be read (its error was shown) is left out, so it does not reuse
                ' the previous line's values.
                If Not GetAttLogFromDat(arreglo, OneLogLength, PIN2, Time_second, DeviceID, Status, Verified, WorkCode) Then GoTo Actualiza
                ' The employee is looked up by checador number plus the key read from the clock.
                ' Single quotes are doubled because the key goes into a quoted SQL filter.
                glb_empleado = DameValorTabla("nominas_checadores_empleados", "checador = '" & Valor_Int(Mid(CmbNumeroChecador.Text, 1, 3)) & "' And clave_checador = '" & Replace(Trim(PIN2), "'", "''") & "' And glb_usuario_hosting = '" &
                                               Trim(glb_usuario_hosting) & "'", "id_empleado", Nothing)
                '
                If glb_empleado <> "" Then
                    ' Traer los datos de nominas de la variable publica
                    Traer_datos_nominas_empleado(glb_empleado, False)
                    ' Verificar si la checada ya existe en el sistema
                    If ChecaExisteRegistro(glb_empleado, Format(Time_second, "yyyy/MM/dd"), Format(Time_second, "HH:mm")) >= 1 Then
                        RegDup = RegDup + 1
                        GoTo Actualiza
                    End If
                Else
                    glb_empleado = ""
                    Glb_Nombre_Empleado = ""
                    glb_estatus_empleado = ""
                    RegPen = RegPen + 1
                End If
                '__________________________________________________________________________________________________________________________________________________
                glb_contador = glb_contador + 1
                Me.GridUsuariosChecador.Rows.Add(Trim(CStr(glb_contador)),
                                                        Trim(PIN2),
                                                        Format(Time_second, "yyyy/MM/dd HH:mm"),
                                                        DeviceID,
                                                        Status,
                                                        Verified,
                                                        WorkCode,
                                                        "",
                                                        Valor_Int(Mid(CmbNumeroChecador.Text, 1, 3)),
                                                        Trim(glb_empleado),
                                                        Trim(Glb_Nombre_Empleado),
                                                        Trim(glb_estatus_empleado),
                                                        Trim(glb_departamento_empleado),
                                                        Trim(glb_nombre_departamento_empleado))
                ' Pink marks an inactive employee and cyan marks a key with no employee, so they
                ' stand out before importing.
                If Trim(glb_estatus_empleado) = "INACTIVO" Then
                    Me.GridUsuariosChecador.Rows(Me.GridUsuariosChecador.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                End If
                If Trim(glb_estatus_empleado) = "" Then
                    Me.GridUsuariosChecador.Rows(Me.GridUsuariosChecador.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightCyan
                End If
Actualiza:
                'Inicio del siguiente registro a leer
                i = i + OneLogLength
                '
                Barra.Maximum = Barra.Value + 1
                Barra.Value = glb_contador
            End If
        Next j
        ' After the loop, the bar is shown full. A Maximum of 0 is raised to 1 first.
        If Barra.Maximum = 0 Then
            Barra.Maximum = 1
            Barra.Value = Barra.Maximum
        Else
            Barra.Value = Barra.Maximum
        End If
        '
        If Me.GridUsuariosChecador.Rows.Count >= 1 Then
            CmdImportar.Enabled = True
        Else
            CmdImportar.Enabled = False
        End If
        Cursor = Cursors.Default
        ' Cerrar el archivo que se descargo de la memoria USB
        Archivo.Close()
        '
        '
        If glb_contador >= 1 Then
            If glb_contador = Me.GridUsuariosChecador.Rows.Count Then
                MsgBox("Se encontraron un total de : " & Trim(CStr(glb_contador)) & " registros de asistencia" & Chr(13) &
                       "para ser importados al servidor para el calculo de nomina", vbInformation + vbOKOnly, "Registros de asistencia verificados correctamente")
            Else
                MsgBox("¡¡ Atencion ¡¡ se encontraron un total de : " & Trim(CStr(glb_contador)) & " registros" & Chr(13) &
                       "De los cuales se podran importar la cantidad de : " & Trim(CStr(glb_contador - RegPen)) & "." & Chr(13) &
                       "Se encontraron (" & RegPen & ") registros de los cuales estan pendientes" & Chr(13) &
                       "de relacionar la clave del checador a la clave del empleado," & Chr(13) &
                       "estos registros no se podran importar al sistema hasta que" & Chr(13) &
                       "se hayan relacionado las claves de checador y el empleado." & Chr(13) &
                       "Puedes importar los registros que ya estan listos y despues" & Chr(13) &
                       "de realizar la relacion de las claves volver a importar" & Chr(13) &
                       "este mismo archivo de forma manual y el sistema omitira" & Chr(13) &
                       "los registros que fueron importados anteriormente.",
                       vbInformation + vbOKOnly, "Se encontraron checadas de empleados sin relacionar")
            End If
        Else
            MsgBox("¡¡¡ Atencion ¡¡¡ no se encontraron fichajes para importar", vbInformation + vbOKOnly, "Sin registros de fichajes de empleados para importar")
        End If
        '
        '
        Exit Sub
ErrorTomaAsistencias:
        Cursor = Cursors.Default
        MsgBox(Err.Description, vbCritical + vbOKOnly, "Error al cargar los valores de las asistencias")
    End Sub

    Private Sub BtnBuscarArchivoDat_Click(sender As Object, e As EventArgs) Handles BtnBuscarArchivoDat.Click
        'Buscar el nombre del archivo que se necesita para la importacion
        '___________________________________________________________________________________
        On Error GoTo ErrorSelArchivoDatChecador
        '
        ' Debe buscarse en el directorio c:\Asistencias\ con el numero del checador
        Dialogo.Title = "Selecciona el archivo .Dat para importar al servidor "
        ' The starting folder is C:\Asistencias\ plus the first three characters of the selected
        ' checador text.
        Dialogo.InitialDirectory = "C:\Asistencias\" & Mid(LCase(Trim(CmbNumeroChecador.Text)), 1, 3) & "\"
        Dialogo.ValidateNames = True
        Dialogo.CheckFileExists = True
        Dialogo.CheckPathExists = True
        Dialogo.DefaultExt = ".dat"
        Dialogo.Filter = "attlog(*.dat)|*.dat"
        OpenFileDialog1.FileName = Format(Date.Today, "dd-MM-yyyy") & "_attlog.dat"
        Dialogo.ShowDialog()
        If Dialogo.FileName <> "" Then
            TxtRutaArchivoDat.Text = Trim(Dialogo.FileName)
        Else
            TxtRutaArchivoDat.Text = ""
        End If
        Exit Sub
ErrorSelArchivoDatChecador:
        MsgBox(Err.Description, vbCritical + vbOKOnly, "Error al seleccionar el archivo .Dat con los registros")
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs)
        '
        GridUsuariosChecador.Rows.Clear()
        TxtRutaArchivoDat.Text = ""
        TxtRegDup.Text = ""
        TxtRegNo.Text = ""
        TxtRegSi.Text = ""
        TxtTotal.Text = ""
        Me.Close()
    End Sub

    Private Sub CmdImportar_Click(sender As Object, e As EventArgs) Handles CmdImportar.Click
        'Procedimiento que realiza la importacion de las checadas al servidor
        '_____________________________________________________________________________
        ' El contador de los registros que van a ser importados
        If GridUsuariosChecador.Rows.Count <= 0 Then
            MsgBox("No hay registros de asistencias para importar al sistema", vbCritical + vbOKOnly, "Sin registros de asistencia para importar")
            Exit Sub
        End If
        '
        ' Limpiar las variables de los registros importados, duplicados y no importados
        RegDup = 0
        RegSi = 0
        ' Preguntar al usuario si desea importar todos los movimientos de asistencia al servidor
        If MsgBox("Importar asistencias del checador : " & Trim(CmbNumeroChecador.Text) & " al sistema NetNomina", vbQuestion + vbYesNo, "Confirmar importacion de registros de asistencia") = vbNo Then
            Exit Sub
        End If
        ' Iniciar la transaccion para importar el archivo
        Dim miTransaccion As SqlClient.SqlTransaction
        ' Every database call inside the Try receives miTransaction. SqlClient rejects commands on
        ' this connection that are not enlisted while the transaction is open. Any failure rolls
        ' back the whole file, so no partial batch is written.
        miTransaccion = Glb_cnnServer.BeginTransaction()
        Try
            '
            ' Traer el siguiente numero del batch ID para ser utilizado al importar los archivos
            Dim empleado As String
            Dim fecha As String
            Dim Hora As String
            Dim dia As String
            Dim checadorActual As String = Valor_Int(Mid(Trim(CmbNumeroChecador.Text), 1, 3))
            ' The batch number is read inside the same transaction, so every row imported in this
            ' run shares it.
            Dim batch As String = DameSiguiente_____("batch_id", "nominas_movimientos", "glb_usuario_hosting = '" & Trim(glb_usuario_hosting) & "'", miTransaccion)
            '
            If Valor_Int(batch) <= 0 Then
                miTransaccion.Rollback()
                MsgBox("No se pudo determinar el numero de Batch ID para realizar" & Chr(13) &
                       "la importacion de los movimientos de asistencia al sistema", vbCritical + vbOKOnly, "Error al obtener el numero del batch para la importacion")
                Exit Sub
            End If
            '
            glb_contador = 0
            Barra.Value = 0
            Cursor = Cursors.WaitCursor
            Do While glb_contador < GridUsuariosChecador.Rows.Count
                empleado = Trim(GridUsuariosChecador.Rows(glb_contador).Cells("ColEmpleado").Value.ToString)
                ' Rows without an employee key are skipped and counted, not imported.
                If empleado = "" Then
                    RegPen = RegPen + 1
                Else
                    fecha = Trim(GridUsuariosChecador.Rows(glb_contador).Cells("ColFechayHora").Value.ToString)
                    dia = Mid(Trim(GridUsuariosChecador.Rows(glb_contador).Cells("ColFechayHora").Value.ToString), 1, 10)
                    '
                    Hora = Mid(Trim(GridUsuariosChecador.Rows(glb_contador).Cells("ColFechayHora").Value.ToString), Trim(GridUsuariosChecador.Rows(glb_contador).Cells("ColFechayHora").Value.ToString).Length - 4, 5)

                    ' Vamos a checar que no tenga la misma hora en el mismo dia para no duplicar otro registro
                    EliminaAntiAsistEmpleado(empleado, dia, miTransaccion)
                    ' Se agrega el movimiento al servidor 
                    If Inserta_nominas_movimientos(empleado, dia, Hora, fecha, "0", checadorActual, batch, glb_nombre_equipo_pc, Glb_Id_Empresa, Format(Date.Now, "yyyy/MM/dd"), Trim(Glb_Id_Usuario), miTransaccion) <> 1 Then
                        miTransaccion.Rollback()
                        MsgBox(glb_mensaje_error, vbCritical + vbOKOnly, "Ocurrio un error al agregar los registros")
                        Exit Sub
                    End If
                    '
                    RegSi = RegSi + 1
                End If
                glb_contador = glb_contador + 1
                Barra.Maximum = Barra.Value + 1
                Barra.Value = glb_contador
            Loop
            Cursor = Cursors.Default
            miTransaccion.Commit()
            TxtRegDup.Text = CStr(RegDup)
            TxtRegSi.Text = CStr(RegSi)
            TxtTotal.Text = Trim(CStr(glb_contador))
            MsgBox("Las asistencias se importaron correctamente", vbInformation + vbOKOnly, "Asistencias importadas correctamente")
            SSTab.SelectedTab = TabResultados
            CmdImportar.Enabled = False
            ' The grid is emptied after commit, so importing again requires reloading the file. On
            ' reload, punches already stored are then counted as duplicates and left out.
            GridUsuariosChecador.Rows.Clear()
            PictureBox1.Focus()
            '
            '
        Catch ex As Exception
            miTransaccion.Rollback()
            Cursor = Cursors.Default
            MsgBox("Debes verificar con el administrador del sistema este error", vbCritical + vbOKOnly, "Error al registrar los movimientos de asistencia")
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    Public Function GetAttLogFromDat(ByVal DataBuf() As Byte, ByVal OneLogLength As Integer, ByRef PIN2 As String,
              ByRef Time_second As Date, ByRef DeviceID As String, ByRef Status As String, ByRef Verified As String, ByRef Workcode As String)
        'Ésta función toma la info de cada línea en *.dat
        'y la va poniendo en un arreglo para obtener los campos pin2, time_second, deviceid, status o verified y workcode
        On Error GoTo ErrorLeerAttLog
        '________________________________________________________________________________________________________________________________
        Dim pin2Length As Integer
        Dim Time_secondLength As Integer
        Dim u As Integer
        Dim StrTmp() As Byte

        ' Fields are separated by tab bytes (9) in the order PIN2, time, device id, status,
        ' verified and work code, and the line ends with CR. Each loop starts one byte after the
        ' previous tab. Example: for a line starting "12" followed by a tab, the tab is at u = 2,
        ' so StrTmp holds 2 bytes and the time field starts at 3.
        For u = 0 To OneLogLength - 1
            ' When a line has no tab, the ByRef outputs keep whatever they held before. The caller
            ' reuses the same variables for every record.
            If DataBuf(u) = 9 Then
                ReDim StrTmp(u - 1)
                'Copia la información de la linea en el array de *.dat hacia StrTmp, desde el 0 hacia el carácter antes del tabulador, es decir,
                'hasta el tabulador anterior a time_second.
                Array.Copy(DataBuf, 0, StrTmp, 0, u)

                ' Encoding.Default is the system ANSI code page, so keys are decoded as
                ' single-byte text.
                PIN2 = System.Text.Encoding.Default.GetString(StrTmp)
                pin2Length = u
                Exit For
            End If
        Next u

        ' From here on, Time_secondLength is only the position of the last tab found. Each of the
        ' following loops moves it forward.
        Time_secondLength = pin2Length
        For u = pin2Length + 1 To OneLogLength - 1
            If DataBuf(u) = 9 Then
                ' The field spans from pin2Length + 1 to u - 1, so its length is u - pin2Length -
                ' 1. Example: with pin2Length = 2 and the next tab at 22, that gives 19 bytes.
                ReDim StrTmp(u - pin2Length - 2)
                'Copia la información de la linea en el array de *.dat hacia StrTmp, desde la posición siguiente a pin2 hasta la posición
                'justo antes del tabulador para obtener el buffer de time_second
                Array.Copy(DataBuf, pin2Length + 1, StrTmp, 0, u - pin2Length - 1)

                ' The decoded text is converted implicitly to Date, so it must parse under the
                ' machine's current culture. A text that does not parse raises an error, and the
                ' handler below shows it and returns False.
                Time_second = System.Text.Encoding.Default.GetString(StrTmp)
                Time_secondLength = u
                Exit For
            End If
        Next u

        For u = Time_secondLength + 1 To OneLogLength - 1
            If DataBuf(u) = 9 Then
                ReDim StrTmp(u - Time_secondLength - 2)
                'Copia la información de la linea en el array de *.dat hacia StrTmp, desde la posición siguiente al tabulador anterior hasta la posición
                'justo antes del tabulador para obtener el buffer de deviceid
                Array.Copy(DataBuf, Time_secondLength + 1, StrTmp, 0, u - Time_secondLength - 1)

                DeviceID = System.Text.Encoding.Default.GetString(StrTmp)
                Time_secondLength = u
                Exit For
            End If
        Next u

        For u = Time_secondLength + 1 To OneLogLength - 1
            If DataBuf(u) = 9 Then
                ReDim StrTmp(u - Time_secondLength - 2)
                'Copia la información de la linea en el array de *.dat hacia StrTmp, desde la posición siguiente al tabulador anterior hasta la posición
                'justo antes del tabulador para obtener el buffer de status
                Array.Copy(DataBuf, Time_secondLength + 1, StrTmp, 0, u - Time_secondLength - 1)

                Status = System.Text.Encoding.Default.GetString(StrTmp)
                Time_secondLength = u
                Exit For
            End If
        Next u

        For u = Time_secondLength + 1 To OneLogLength - 1
            If DataBuf(u) = 9 Then
                ReDim StrTmp(u - Time_secondLength - 2)
                'Copia la información de la linea en el array de *.dat hacia StrTmp, desde la posición siguiente al tabulador anterior hasta la posición
                'justo antes del tabulador para obtener el buffer de verified
                Array.Copy(DataBuf, Time_secondLength + 1, StrTmp, 0, u - Time_secondLength - 1)

                Verified = System.Text.Encoding.Default.GetString(StrTmp)
                Time_secondLength = u
                Exit For
            End If
        Next u

        ' The caller always passes records that end in CR LF, so the CR is found at OneLogLength -
        ' 2 before u can pass the end of DataBuf.
        For u = Time_secondLength + 1 To OneLogLength
            If DataBuf(u) = 13 Then
                'Toma el array StrTmp y almacena el valor de work-code en dicho arreglo
                ReDim StrTmp(u - Time_secondLength - 1)

                Array.Copy(DataBuf, Time_secondLength + 1, StrTmp, 0, u - Time_secondLength - 1)
                Workcode = System.Text.Encoding.Default.GetString(StrTmp)
                Exit For
            End If
        Next u
        ' Results come back through the ByRef parameters. True means the line was read; False,
        ' after the error is shown, means it was not.
        Return True
ErrorLeerAttLog:
        MsgBox(Err.Description, vbCritical + vbOKOnly, "Ocurrio un error al cargar los valores de las asistencias")
        Return False
    End Function

    Private Sub CmbNumeroChecador_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbNumeroChecador.SelectedIndexChanged
        'Procedimiento que arma la ruta del archivo .dat del checador seleccionado en el combo
        TxtRutaArchivoDat.Text = System.IO.Path.Combine(DameValorTabla("nominas_checadores", "checador = '" & Valor_Int(Mid(Trim(CmbNumeroChecador.Text), 1, 3)) &
                                                                       "' And glb_usuario_hosting = '" & Trim(glb_usuario_hosting) & "'", "ruta_archivo_dat", Nothing),
                                                        Format(Date.Today, "dd-MM-yyyy"),
                                                        DameValorTabla("nominas_checadores", "checador = '" & Valor_Int(Mid(Trim(CmbNumeroChecador.Text), 1, 3)) &
                                                                       "' And glb_usuario_hosting = '" & Trim(glb_usuario_hosting) & "'", "serie", Nothing) & "_attlog.dat")

    End Sub

    Private Sub Grid_CellContentDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridUsuariosChecador.CellContentDoubleClick
        '
        If Trim(UCase(GridUsuariosChecador.Columns(e.ColumnIndex).Name)) = "COLEMPLEADO" And GridUsuariosChecador.Rows.Count >= 1 Then
            ' El codigo del checador no se captura, el sistema toma el numero del checador que esta en la tabla de valores para ponerlo por default
            ' en la tabla de chedores empleados
            Checador = Valor_Int(Trim(Mid(CmbNumeroChecador.Text, 1, 3)))
            ' The relation is only added when this checador and key pair does not exist yet. An
            ' existing link must be deleted elsewhere before it can be reassigned.
            glb_accion_checadores_empleados = 1
            Clave_Checador = Trim(GridUsuariosChecador.Rows(GridUsuariosChecador.CurrentCell.RowIndex).Cells("ColClaveChecador").Value.ToString)

            ' Checa que no exista la relacion que se quiere realizar en la base de datos para evitar reasignaciones
            If ExisteValorTabla("nominas_checadores_empleados", "checador = '" & Trim(Checador) &
                                                                       "' And clave_checador = '" & Replace(Trim(Clave_Checador), "'", "''") &
                                                "' And glb_usuario_hosting = '" & Trim(glb_usuario_hosting) & "'", Nothing) >= 1 Then
                MsgBox("¡¡¡Atencion¡¡¡ Esta clave de checador ya se encuentra" & Chr(13) &
                       "relacionado a un empleado del sistema, si por error" & Chr(13) &
                       "asignaste una clave de empleado que no era la correcta," & Chr(13) &
                       "primero deberas de eliminar la relacion de la clave del" & Chr(13) &
                       "checador con la clave del empleado, para despues volver" & Chr(13) &
                       "a relacionar la informacion del empleado y del checador" & Chr(13) &
                       "ahora si ya con los datos correctos en el sistema", vbCritical + vbOKOnly, "Error al relacionar clave del checador con empleado")
                Exit Sub
            End If

            ' Abrir la ventana de la busqueda del empleado con la clave del checador para su relacion
            glb_empleado = ""
            Glb_Nombre_Empleado = ""
            glb_estatus_empleado = ""
            ' Values are handed to the dialog through its default form instance. The chosen
            ' employee comes back through glb_empleado and the related globals.
            ErpNominas_Agregar_Empleado_Checador.NumChecador.Value = Trim(Checador)
            ErpNominas_Agregar_Empleado_Checador.NumClaveEnChecador.Value = Trim(Clave_Checador)
            ErpNominas_Agregar_Empleado_Checador.TxtOrigenRelacion.Text = "CHECADOR"
            ' Limpiar la caja del empleado
            ErpNominas_Agregar_Empleado_Checador.TxtEmpleado.Text = ""
            ' Mostrar el formulario de los clientes para relacionarlo con la clave del checadnor
            ErpNominas_Agregar_Empleado_Checador.ShowDialog()
            If Trim(glb_empleado) <> "" Then
                ' Only the row under the current cell is updated. Other rows with the same key
                ' keep their empty employee until the file is reloaded.
                GridUsuariosChecador.Rows(GridUsuariosChecador.CurrentCell.RowIndex).Cells("ColEmpleado").Value = Trim(glb_empleado)
                GridUsuariosChecador.Rows(GridUsuariosChecador.CurrentCell.RowIndex).Cells("ColNombreEmpleado").Value = Trim(Glb_Nombre_Empleado)
                ' The colours follow the same rule as when loading: white for active, pink for
                ' inactive, cyan for unknown or empty status.
                Select Case Trim(UCase(glb_estatus_empleado))
                    Case ""
                        GridUsuariosChecador.Rows(GridUsuariosChecador.CurrentCell.RowIndex).Cells("ColNombreEmpleado").Style.BackColor = Color.LightCyan
                        GridUsuariosChecador.Rows(GridUsuariosChecador.CurrentCell.RowIndex).Cells("ColDepartamento").Style.BackColor = Color.LightCyan
                        GridUsuariosChecador.Rows(GridUsuariosChecador.CurrentCell.RowIndex).Cells("ColNombreDepartamento").Style.BackColor = Color.LightCyan
                        GridUsuariosChecador.Rows(GridUsuariosChecador.CurrentCell.RowIndex).Cells("ColEstatusEmpleado").Style.BackColor = Color.LightCyan

                    Case "ACTIVO"
                        GridUsuariosChecador.Rows(GridUsuariosChecador.CurrentCell.RowIndex).Cells("ColNombreEmpleado").Style.BackColor = Color.White
                        GridUsuariosChecador.Rows(GridUsuariosChecador.CurrentCell.RowIndex).Cells("ColDepartamento").Style.BackColor = Color.White
                        GridUsuariosChecador.Rows(GridUsuariosChecador.CurrentCell.RowIndex).Cells("ColNombreDepartamento").Style.BackColor = Color.White
                        GridUsuariosChecador.Rows(GridUsuariosChecador.CurrentCell.RowIndex).Cells("ColEstatusEmpleado").Style.BackColor = Color.White

                    Case "INACTIVO"
                        GridUsuariosChecador.Rows(GridUsuariosChecador.CurrentCell.RowIndex).Cells("ColNombreEmpleado").Style.BackColor = Color.LightPink
                        GridUsuariosChecador.Rows(GridUsuariosChecador.CurrentCell.RowIndex).Cells("ColDepartamento").Style.BackColor = Color.LightPink
                        GridUsuariosChecador.Rows(GridUsuariosChecador.CurrentCell.RowIndex).Cells("ColNombreDepartamento").Style.BackColor = Color.LightPink
                        GridUsuariosChecador.Rows(GridUsuariosChecador.CurrentCell.RowIndex).Cells("ColEstatusEmpleado").Style.BackColor = Color.LightPink

                    Case Else
                        GridUsuariosChecador.Rows(GridUsuariosChecador.CurrentCell.RowIndex).Cells("ColNombreEmpleado").Style.BackColor = Color.LightCyan
                        GridUsuariosChecador.Rows(GridUsuariosChecador.CurrentCell.RowIndex).Cells("ColDepartamento").Style.BackColor = Color.LightCyan
                        GridUsuariosChecador.Rows(GridUsuariosChecador.CurrentCell.RowIndex).Cells("ColNombreDepartamento").Style.BackColor = Color.LightCyan
                        GridUsuariosChecador.Rows(GridUsuariosChecador.CurrentCell.RowIndex).Cells("ColEstatusEmpleado").Style.BackColor = Color.LightCyan
                End Select
            End If
        ElseIf Trim(UCase(GridUsuariosChecador.Columns(e.ColumnIndex).Name)) = "COLCLAVECHECADOR" And GridUsuariosChecador.Rows.Count >= 1 Then
            ' El usuario de esa clave en el reloj seleccionado: se elimina (Si) o se modifica (No)
            Dim Accion = MsgBox("¿Eliminar del checador a la clave " & Trim(GridUsuariosChecador.Rows(e.RowIndex).Cells("ColClaveChecador").Value) & "? (No = modificar sus datos)", vbQuestion + vbYesNoCancel, "Usuario en el checador")
            If Accion = vbCancel Then Exit Sub
            AxCZKEM1 = New zkemkeeper.CZKEM
            glb_esta_conectado_el_checador = ConectaChecador(Valor_Int(Mid(Trim(CmbNumeroChecador.Text), 1, 3)), AxCZKEM1)
            ErpNominas_Modificar_Data_Empleado_Checador.TxtAccion.Text = IIf(Accion = vbYes, "ELIMINAR", "MODIFICAR")
            ErpNominas_Modificar_Data_Empleado_Checador.NumChecador.Value = Valor_Int(Mid(Trim(CmbNumeroChecador.Text), 1, 3))
            ErpNominas_Modificar_Data_Empleado_Checador.NumClaveEnChecador.Value = Valor_Int(GridUsuariosChecador.Rows(e.RowIndex).Cells("ColClaveChecador").Value)
            ErpNominas_Modificar_Data_Empleado_Checador.TxtNombreEmpleado.Text = Trim(GridUsuariosChecador.Rows(e.RowIndex).Cells("ColNombreEmpleado").Value & "")
            ErpNominas_Modificar_Data_Empleado_Checador.ShowDialog()
        End If

    End Sub


End Class
