'=============================================================================================
'//  DataSet de los reportes de nomina: una tabla por reporte con las columnas que llenan   ====
'//  las formas (NewRow / Rows.Add) antes de pasarla a ReportDocument.SetDataSource        ====
'=============================================================================================
Public Class Erp_Data_Set_Nominas
    Inherits DataSet

    '// Agrega a la tabla las columnas dadas, todas del mismo tipo
    Private Shared Sub Columnas(Tabla As DataTable, Tipo As Type, ParamArray Nombres() As String)
        ' Each name becomes one column of type Tipo, added in the order given. A name already in
        ' the table makes Columns.Add throw, and an empty Nombres adds nothing.
        For Each Nombre As String In Nombres
            Tabla.Columns.Add(Nombre, Tipo)
        Next
    End Sub

    Public Class rptEmpleadosDataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("rptEmpleados")
            ' Column order follows the three calls: ten text columns, then SueldoReal, then four
            ' more text columns. That makes SueldoReal the eleventh column of fifteen.
            Columnas(Me, GetType(String), "Cve_Empleado", "Nombre", "Encargado", "SubDepto", "Depto", "DescripcionDepto", "Curp", "Rfc", "IMSS", "Tipo")
            ' SueldoReal is the only numeric column in this table, so a row must give it a value
            ' convertible to Decimal, or DBNull.
            Columnas(Me, GetType(Decimal), "SueldoReal")
            ' DiasAnt and FechaIngreso are String columns, so the filling form must write them
            ' already formatted.
            Columnas(Me, GetType(String), "Estatus", "Tarjeta", "DiasAnt", "FechaIngreso")
        End Sub
    End Class

    Public Class rptListaAsistenciaDataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("rptListaAsistencia")
            Columnas(Me, GetType(String), "Cve_Empleado", "Nombre", "Asignacion", "Depto", "SubDepto", "NomDepartamento", "Tipo", "Estatus")
        End Sub
    End Class

    Public Class rptListaBancosComplementoDataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("rptListaBancosComplemento")
        End Sub
    End Class

    Public Class rptListaBancosDataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("rptListaBancos")
            ' All thirteen columns are String, amounts included, so Sueldo, Percepciones,
            ' Deducciones and TotalaPagar arrive as text already formatted by the form.
            Columnas(Me, GetType(String), "Cve_Empleado", "Nombre", "Tipo", "Tarjeta", "Sueldo", "Percepciones", "TotalaPagar", "Depto", "DescripcionDepto", "TieneTarjeta", "Banco", "Encargado", "Deducciones")
        End Sub
    End Class

    Public Class rptListaRayasDataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("rptListaRayas")
            ' The grouping columns (Depto, Tipo, Encargado, SubDepto) come first. All sixteen
            ' columns, amounts and hours included, are String.
            Columnas(Me, GetType(String), "Depto", "Tipo", "Encargado", "SubDepto", "DescripcionDepto", "Cve_Empleado", "Nombre", "DiasT", "CveSdi", "Sueldo", "HorasExtra", "PagoHoras", "Percepciones", "Deducciones", "TotalaPagar", "Pension")
        End Sub
    End Class

    Public Class rptListaRayasMicrosipDataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("rptListaRayasMicrosip")
            ' All fifteen columns are String. Diast is a separate name from the DiasT used in
            ' rptListaRayas.
            Columnas(Me, GetType(String), "Cve_Empleado", "Nombre", "Tipo", "Tarjeta", "Sueldo", "Percepciones", "TotalaPagar", "Depto", "DescripcionDepto", "Encargado", "Diast", "CveSdi", "SueldoNominal", "HorasExtra", "Deducciones")
        End Sub
    End Class

    Public Class rptListaRayasResDataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("rptListaRayasRes")
        End Sub
    End Class

    Public Class rptPrestamoDataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("rptPrestamo")
            ' The types alternate, so these six calls must keep their order to keep column
            ' positions. The order is ten text columns, six Decimal, Importeletra, Descuento,
            ' Periodos and Estatus, twenty in all.
            Columnas(Me, GetType(String), "Fecha_prestamo", "Nombre_empresa", "RFC_empresa", "Direccion_empresa", "Tipoprestamo", "Cve_empleado", "Nombre", "Tipo", "Nomdepartamento", "Fechaingreso")
            Columnas(Me, GetType(Decimal), "Adeudo_anterior", "Descuento_actual", "Sueldo", "Periodo_solicitado", "Periodo_normal", "Importe")
            Columnas(Me, GetType(String), "Importeletra")
            Columnas(Me, GetType(Decimal), "Descuento")
            ' Periodos is the only Integer column in the dataset.
            Columnas(Me, GetType(Integer), "Periodos")
            Columnas(Me, GetType(String), "Estatus")
        End Sub
    End Class

    Public Class rptReciboNominaDataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("rptReciboNomina")
            ' Cantidad is text here, next to its spelled-out form in Cantidad_Letra.
            Columnas(Me, GetType(String), "Cve_Empleado", "Nombre", "Fecha", "Cantidad", "Cantidad_Letra", "Depto", "Actividad")
        End Sub
    End Class

End Class
