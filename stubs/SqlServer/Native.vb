' Stand-in for Microsoft SQL Server, for tests and local runs: direct calls into the SQLite
' library that Microsoft.Data.Sqlite loads (e_sqlite3), for statements whose column origins
' (table and column) the stand-in needs to type its results.
Imports System.Runtime.InteropServices

''' <summary>
''' Declares Cdecl P/Invoke entry points into the e_sqlite3 library. A helper reads a native UTF-16
''' string and gives Nothing for a null pointer.
''' </summary>
Friend Module Native
    Private Const Lib1 As String = "e_sqlite3"
    Public ReadOnly Transient As New IntPtr(-1)

    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_prepare16_v2(db As IntPtr, <MarshalAs(UnmanagedType.LPWStr)> sql As String, nBytes As Integer, ByRef stmt As IntPtr, ByRef tail As IntPtr) As Integer
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_step(stmt As IntPtr) As Integer
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_finalize(stmt As IntPtr) As Integer
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_bind_int64(stmt As IntPtr, i As Integer, v As Long) As Integer
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_bind_double(stmt As IntPtr, i As Integer, v As Double) As Integer
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_bind_text16(stmt As IntPtr, i As Integer, <MarshalAs(UnmanagedType.LPWStr)> v As String, nBytes As Integer, destructor As IntPtr) As Integer
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_bind_blob(stmt As IntPtr, i As Integer, v As Byte(), n As Integer, destructor As IntPtr) As Integer
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_bind_null(stmt As IntPtr, i As Integer) As Integer
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_bind_parameter_count(stmt As IntPtr) As Integer
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_column_count(stmt As IntPtr) As Integer
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_column_type(stmt As IntPtr, i As Integer) As Integer
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_column_int64(stmt As IntPtr, i As Integer) As Long
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_column_double(stmt As IntPtr, i As Integer) As Double
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_column_text16(stmt As IntPtr, i As Integer) As IntPtr
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_column_bytes16(stmt As IntPtr, i As Integer) As Integer
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_column_blob(stmt As IntPtr, i As Integer) As IntPtr
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_column_bytes(stmt As IntPtr, i As Integer) As Integer
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_column_name16(stmt As IntPtr, i As Integer) As IntPtr
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_column_table_name16(stmt As IntPtr, i As Integer) As IntPtr
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_column_origin_name16(stmt As IntPtr, i As Integer) As IntPtr
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_changes(db As IntPtr) As Integer
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_last_insert_rowid(db As IntPtr) As Long
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_errmsg16(db As IntPtr) As IntPtr
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_extended_errcode(db As IntPtr) As Integer
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_busy_timeout(db As IntPtr, ms As Integer) As Integer
    End Function
    <DllImport(Lib1, CallingConvention:=CallingConvention.Cdecl)>
    Public Function sqlite3_get_autocommit(db As IntPtr) As Integer
    End Function

    Public Function Str(p As IntPtr) As String
        Return If(p = IntPtr.Zero, Nothing, Marshal.PtrToStringUni(p))
    End Function
End Module
