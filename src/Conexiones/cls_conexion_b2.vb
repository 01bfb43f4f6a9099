Imports Npgsql
Imports Variables.mod_variables
Imports Errores.mod_errores

Namespace Conexiones
Public Class cls_conexion_b2
    ''' <summary>
    ''' Holds the connection for the AbrirBase/CerrarBase pair on the same instance only. Every
    ''' other method opens its own connection through a fresh instance, so they never touch this
    ''' field.
    ''' </summary>
    Public con As New NpgsqlConnection
    ''' <summary>
    ''' Builds a new connection from CadenaConexionPostgres2 on each call, replacing whatever con
    ''' held, then opens it and returns that same object. The caller owns it and must close it,
    ''' either directly or through CerrarBase on this instance.
    ''' </summary>
    Public Function AbrirBase() As NpgsqlConnection       ' abrir bases de datos
        Try
            con = New NpgsqlConnection(CadenaConexionPostgres2)
            con.Open()
            Return con
        Catch ex As Exception
            ' Any failure is recorded through SaveError with the module, class and method names,
            ' and Nothing is returned, so callers must read Nothing as "no connection".
            SaveError("Conexiones", "cls_conexion_b2", _
                      "AbrirBase", _
                      "Function", "Npgsql.NpgsqlConnection", _
                      Err.Erl, ex, "")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Closes only the connection held in con, that is, the last one opened by AbrirBase on this
    ''' same instance. True means Close returned without throwing.
    ''' </summary>
    Public Function CerrarBase() As Boolean
        Try
            con.Close()
            Return True
        Catch ex As Exception
            SaveError("Conexiones", "cls_conexion_b2", _
                      "CerrarBase", _
                      "Function", "System.Boolean", _
                      Err.Erl, ex, "")
            Return False
        End Try
    End Function
    'Funcion para insertar modificar y borrar la base de datos
    Public Function Update(ByVal tSQl As String) As Boolean
        ' Like the other helpers below, opens its own connection through a new instance and closes
        ' it in Finally, so no connection outlives the call, whether the command succeeds or
        ' fails.
        Dim conn As NpgsqlConnection = Nothing
        Dim cmd As NpgsqlCommand
20:
        ' If AbrirBase returns Nothing, running the command throws and control reaches this Catch,
        ' so such a failure is logged twice: once inside AbrirBase and once here.
        Try
30:
40:         conn = New cls_conexion_b2().AbrirBase
50:         cmd = New NpgsqlCommand(tSQl, conn)
60:         cmd.ExecuteNonQuery()
70:         Return True
        Catch ex As Exception
90:         SaveError("Conexiones", "cls_conexion_b2", _
                      "Update", _
                      "Function", "System.Boolean", _
                      Err.Erl, ex, "")
100:        Return False
        Finally
            ' Finally runs on both the success and the failure path after the return value is
            ' fixed, so the connection is closed before the caller sees True or False.
            If Not conn Is Nothing Then
120:            conn.Close()
                conn = Nothing
            End If
130:
        End Try
    End Function
    ''' <summary>
    ''' Returns the row count of the given table, or -1 on any failure, so an error can be told
    ''' apart from an empty table that returns 0.
    ''' </summary>
    Public Function RecordCount(ByVal tabla As String) As Long
        Dim cn As NpgsqlConnection = Nothing
10:
        Try
            Dim cmd As NpgsqlCommand
            ' count(*) yields a PostgreSQL bigint, which fits the Long result directly.
            Dim cant As Long
30:
40:         cn = New cls_conexion_b2().AbrirBase
50:
60:         cmd = cn.CreateCommand
70:         cmd.CommandText = "Select count(*) from " & tabla
80:         cmd.Prepare()
90:         cant = cmd.ExecuteScalar()
100:        cn.Close()
110:        Return cant
        Catch ex As Exception
            SaveError("Conexiones", "cls_conexion_b2", _
                      "RecordCount", _
                      "Function", "System.Int64", _
                      Err.Erl, ex, "")
130:        Return -1
        Finally
            ' On the success path cn is already closed. This Close covers the failure path, where
            ' execution stopped before the earlier Close.
            If Not cn Is Nothing Then
                cn.Close()
                cn = Nothing
            End If
150:
        End Try
    End Function
    ''' <summary>
    ''' The where text is appended unchanged after " Where ". For tabla "clientes" and where "activo
    ''' = true", the command is "Select count(*) from clientes Where activo = true", so the caller
    ''' supplies the whole condition.
    ''' </summary>
    Public Function RecordCount(ByVal tabla As String, ByVal where As String) As Long
        Dim cn As NpgsqlConnection = Nothing
10:
        Try
            Dim cmd As NpgsqlCommand
            Dim cant As Long
30:
40:         cn = New cls_conexion_b2().AbrirBase
50:
60:         cmd = cn.CreateCommand
70:         cmd.CommandText = "Select count(*) from " & tabla & " Where " & where
80:         cmd.Prepare()
90:         cant = cmd.ExecuteScalar()
100:        cn.Close()
110:        Return cant
        Catch ex As Exception
            SaveError("Conexiones", "cls_conexion_b2", _
                      "RecordCount", _
                      "Function", "System.Int64", _
                      Err.Erl, ex, "")
130:        Return -1
        Finally
            If Not cn Is Nothing Then
                cn.Close()
                cn = Nothing
            End If
150:
        End Try
    End Function
    ''' <summary>
    ''' Runs one query and loads its rows into a new DataSet under the table name tabla. The DataSet
    ''' is disconnected, so it stays usable after Finally closes the connection.
    ''' </summary>
    Public Function Ds(ByVal SQL As String, _
                       ByVal tabla As String) As DataSet
        Dim conn As NpgsqlConnection
        Dim ad As NpgsqlDataAdapter
        Dim dsDatos As DataSet
10:     conn = Nothing
20:
        ' On failure the SQL text is passed to SaveError as the extra detail, and Nothing is
        ' returned instead of a partial DataSet.
        Try
30:         dsDatos = New DataSet()
40:
50:         conn = New cls_conexion_b2().AbrirBase
60:         ad = New NpgsqlDataAdapter(SQL, conn)
70:         ad.Fill(dsDatos, tabla)
80:         Return dsDatos
        Catch ex As Exception
100:        SaveError("Conexiones", "cls_conexion_b2", _
                      "Ds", _
                      "Function", "System.Data.DataSet", _
                      Err.Erl, ex, SQL)
110:        Return Nothing
        Finally
            If Not conn Is Nothing Then
130:            conn.Close()
                conn = Nothing
            End If
140:
        End Try
    End Function
    ''' <summary>
    ''' Both queries run in order on one connection and become two tables of the same DataSet, named
    ''' tabla1 and tabla2.
    ''' </summary>
    Public Function Ds(ByVal SQL1 As String, ByVal SQL2 As String, _
                       ByVal tabla1 As String, ByVal tabla2 As String) As DataSet
        Dim conn As NpgsqlConnection
        Dim ad As NpgsqlDataAdapter
        Dim dsDatos As DataSet
10:     conn = Nothing
20:
        ' If the second fill fails, the table already loaded by the first is lost, because the
        ' caller receives Nothing rather than the DataSet.
        Try
30:         dsDatos = New DataSet()
40:
50:         conn = New cls_conexion_b2().AbrirBase
60:         ad = New NpgsqlDataAdapter(SQL1, conn)
70:         ad.Fill(dsDatos, tabla1)
80:         ad = New NpgsqlDataAdapter(SQL2, conn)
90:         ad.Fill(dsDatos, tabla2)
100:        Return dsDatos
        Catch ex As Exception
120:        SaveError("Conexiones", "cls_conexion_b2", _
                      "Ds", _
                      "Function", "System.Data.DataSet", _
                      Err.Erl, ex, SQL1 & ":" & SQL2)
130:        Return Nothing
        Finally
150:
            If Not conn Is Nothing Then
160:            conn.Close()
                conn = Nothing
170:
            End If
180:
        End Try
    End Function
    ''' <summary>
    ''' Fills the three queries one after another into tables tabla1, tabla2 and tabla3 of a single
    ''' DataSet, all over one connection.
    ''' </summary>
    Public Function Ds(ByVal SQL1 As String, ByVal SQL2 As String, ByVal SQL3 As String, _
                        ByVal tabla1 As String, ByVal tabla2 As String, ByVal tabla3 As String) As DataSet
        Dim conn As NpgsqlConnection
        Dim ad As NpgsqlDataAdapter
        Dim dsDatos As DataSet
10:     conn = Nothing
        Try
30:         dsDatos = New DataSet()
40:
50:         conn = New cls_conexion_b2().AbrirBase
60:         ad = New NpgsqlDataAdapter(SQL1, conn)
70:         ad.Fill(dsDatos, tabla1)
80:         ad = New NpgsqlDataAdapter(SQL2, conn)
90:         ad.Fill(dsDatos, tabla2)
100:        ad = New NpgsqlDataAdapter(SQL3, conn)
110:        ad.Fill(dsDatos, tabla3)
120:        Return dsDatos
        Catch ex As Exception
            ' A failure in any of the three fills is logged with the query texts as detail and
            ' returns Nothing for the whole set.
            SaveError("Conexiones", "cls_conexion_b2", _
                      "Ds", _
                      "Function", "System.Data.DataSet", _
                      Err.Erl, ex, SQL1 & ":" & SQL2 & SQL3)
            Return Nothing
        Finally
            If Not conn Is Nothing Then
                conn.Close()
                conn = Nothing
            End If
        End Try
    End Function
    ''' <summary>
    ''' Returns the schema of the query's result instead of its rows, with one row per result column
    ''' describing its name and type. Because KeyInfo is requested, each row also carries key and
    ''' base-table details.
    ''' </summary>
    Public Function TablaEsquema(ByVal SQL As String) As DataTable
        Dim conn As NpgsqlConnection
        Dim cmd As NpgsqlCommand
        Dim dr As NpgsqlDataReader
        Dim dt As DataTable
10:     conn = Nothing
        Try
30:         cmd = New NpgsqlCommand
40:
50:
60:         conn = New cls_conexion_b2().AbrirBase
70:         cmd.CommandText = SQL
80:         cmd.Connection = conn
90:         dr = cmd.ExecuteReader(CommandBehavior.KeyInfo)
100:        dt = dr.GetSchemaTable()
110:        Return dt
        Catch ex As Exception
            SaveError("Conexiones", "cls_conexion_b2", _
                      "TablaEsquema", _
                      "Function", "System.Data.DataTable", _
                      Err.Erl, ex, "")
            Return Nothing
        Finally
            ' Only the connection is closed here. The schema DataTable from GetSchemaTable is an
            ' in-memory table and stays readable afterwards.
            If Not conn Is Nothing Then
150:            conn.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns the first column of the first row of tSQL, or Nothing when the query fails. A SQL
    ''' NULL is turned into 0 so callers can use the result as a number.
    ''' </summary>
    Public Function retEscalar(ByVal tSQL As String) As Object
        Dim cn As NpgsqlConnection = Nothing
        Try
            Dim cmd As NpgsqlCommand
            Dim valor As Object
30:
50:         cn = New cls_conexion_b2().AbrirBase
60:
70:         cmd = cn.CreateCommand
80:         cmd.CommandText = tSQL
90:         valor = cmd.ExecuteScalar()
100:
            ' ExecuteScalar returns DBNull.Value, not Nothing, when that first value is NULL. For
            ' example, "select max(id) from t" on an empty table gives NULL, and this method
            ' returns 0.
            If valor Is System.DBNull.Value Then
110:            valor = 0
120:
            End If
130:
            If valor Is Nothing Then
140:            Return True
            End If
160:        Return valor
        Catch ex As Exception
            SaveError("Conexiones", "cls_conexion_b2", _
                      "retEscalar", _
                      "Function", "System.Object", _
                      Err.Erl, ex, "")
            Return Nothing
        Finally
            If Not cn Is Nothing Then
                cn.Close()
                cn = Nothing
            End If
        End Try
    End Function

    ' La funcion recibe un string con sentencias separadas por 
    Function SQLRollBack(ByVal tSQl As String) As Boolean
        ' Runs tSQl, which may hold several statements separated by semicolons, inside one
        ' transaction, so either all of them are committed or none are.
        Dim cn As NpgsqlConnection = Nothing
        Dim tr As NpgsqlTransaction
        Dim cmd As NpgsqlCommand
30:     tr = Nothing
40:
        ' tr is set only after AbrirBase succeeds, so if opening fails the Catch finds tr as
        ' Nothing and skips Rollback.
        Try
50:
60:         cn = New cls_conexion_b2().AbrirBase
70:         tr = cn.BeginTransaction()
80:         cmd = New NpgsqlCommand(tSQl, cn)
90:         cmd.ExecuteNonQuery()
100:        tr.Commit()
110:        Return True
        Catch ex As Exception
            ' The error is saved first and the rollback follows. The connection is then closed in
            ' Finally.
            SaveError("Conexiones", "cls_conexion_b2", _
                      "SQLRollBack", _
                      "Function", "System.Boolean", _
                      Err.Erl, ex, "")
130:        If Not tr Is Nothing Then tr.Rollback()
140:        Return False
        Finally
            If Not cn Is Nothing Then
                cn.Close()
                cn = Nothing
            End If
170:
        End Try
    End Function

    ' La funcion recibe 2 string con sentencias separadas por 
    Function SQLRollBack2(ByVal tSQl As String, ByVal tSQL2 As String, ByVal VariableReemplazoSQL2 As String) As Boolean
        ' Runs two dependent statements in one transaction. tSQl must return a single value, such
        ' as an id, which is pasted into tSQL2 wherever the text VariableReemplazoSQL2 appears
        ' before tSQL2 runs.
        Dim cn As NpgsqlConnection
        Dim icursos As Long
        Dim tr As NpgsqlTransaction
        Dim cmd1, cmd2 As NpgsqlCommand
20:     cn = Nothing
30:     tr = Nothing
40:
        ' Example: tSQl returns 42, tSQL2 is "insert into detalle values (@ID)" and
        ' VariableReemplazoSQL2 is "@ID", so the second statement run is "insert into detalle
        ' values (42)". A failure in either statement rolls back both.
        Try
50:
60:
70:         cn = New cls_conexion_b2().AbrirBase
80:         tr = cn.BeginTransaction()
90:         cmd1 = New NpgsqlCommand(tSQl, cn)
100:        cmd1.Prepare()
110:        icursos = cmd1.ExecuteScalar()
120:        tSQL2 = Replace(tSQL2, VariableReemplazoSQL2, icursos)
130:        cmd2 = New NpgsqlCommand(tSQL2, cn)
140:        cmd2.ExecuteNonQuery()
150:        tr.Commit()
160:        Return True
        Catch ex As Exception
            SaveError("Conexiones", "cls_conexion_b2", _
                      "SQLRollBack2", _
                      "Function", "System.Boolean", _
                      Err.Erl, ex, "")
180:        If Not tr Is Nothing Then tr.Rollback()
190:        Return False
        Finally
            If Not cn Is Nothing Then
                cn.Close()
                cn = Nothing
            End If
220:
        End Try
    End Function
    ' La funcion recibe 2 string con sentencias separadas por 
    ' Retorna 0  Si ha habido error
    ' el id si fue exitoso
    Function SQLRollBack2_retId(ByVal tSQl As String, ByVal tSQL2 As String, ByVal VariableReemplazoSQL2 As String) As Long
        ' Follows the same flow as SQLRollBack2, but returns the value from tSQl on success and 0
        ' on any failure, so the first statement must never legitimately yield 0.
        Dim cn As NpgsqlConnection
        Dim icursos As Long
        Dim tr As NpgsqlTransaction
        Dim cmd1, cmd2 As NpgsqlCommand
20:     cn = Nothing
30:     tr = Nothing
40:
        ' Replace substitutes every occurrence of the placeholder, so tSQL2 may use the value
        ' several times.
        Try
50:
60:
70:         cn = New cls_conexion_b2().AbrirBase
80:         tr = cn.BeginTransaction()
90:         cmd1 = New NpgsqlCommand(tSQl, cn)
100:        icursos = cmd1.ExecuteScalar()
110:        tSQL2 = Replace(tSQL2, VariableReemplazoSQL2, icursos)
120:        cmd2 = New NpgsqlCommand(tSQL2, cn)
130:        cmd2.ExecuteNonQuery()
140:        tr.Commit()
150:        Return icursos
        Catch ex As Exception
            SaveError("Conexiones", "cls_conexion_b2", _
                      "SQLRollBack2_retId", _
                      "Function", "System.Int64", _
                      Err.Erl, ex, "")
170:        If Not tr Is Nothing Then tr.Rollback()
180:        Return 0
        Finally
            If Not cn Is Nothing Then
                cn.Close()
                cn = Nothing
            End If
        End Try
    End Function


    ''' <summary>
    ''' Runs one statement in a transaction and returns its scalar result as a Long. The result is 0
    ''' when the value is NULL, and -1 when anything fails and the transaction is rolled back.
    ''' </summary>
    Function SQLRollBack_retEscalar(ByVal tSQl As String) As Long
        Dim cn As NpgsqlConnection
        Dim tr As NpgsqlTransaction
        Dim Valor As Object
        Dim cmd As NpgsqlCommand
20:     cn = Nothing
30:     tr = Nothing
40:
        Try
50:
60:
70:         cn = New cls_conexion_b2().AbrirBase
80:         tr = cn.BeginTransaction()
90:         cmd = New NpgsqlCommand(tSQl, cn)
100:        cmd.Prepare()
110:        Valor = cmd.ExecuteScalar()
120:        tr.Commit()
            ' This check runs after Commit, so a NULL result still leaves the statement's changes
            ' committed.
            If Valor Is System.DBNull.Value Then
130:            Return 0
            End If
150:
160:        Return Valor
        Catch ex As Exception
            SaveError("Conexiones", "cls_conexion_b2", _
                      "SQLRollBack_retEscalar", _
                      "Function", "System.Int64", _
                      Err.Erl, ex, "")
180:        If Not tr Is Nothing Then tr.Rollback()
190:        Return -1
        Finally
            If Not cn Is Nothing Then
                cn.Close()
                cn = Nothing
            End If
220:
        End Try
    End Function


    ' Rollback para tres sentencias incluyendo la recuperacion del Id
    ' y un rollback haciendo un insert multilinea para mayor rendimiento 
    ' recibe:
    ' funcion para q nos devuelva el id generado por la base de datos ej: "select currsval('cursos_id_seq')"
    ' Un string con los datos que separados por , permiten hacer una sentencia tSQL2 VariableReemplazoSQL2
    ' lista son las listas de datos de la sentencia
    ' Devulve TRUE si fue todo OK para cada lista de datos

    Function SQLRollBack3(ByVal tSQl As String, ByVal VariableReemplazoSQL2 As String, _
                          ByVal tSQL2 As String, ByVal lista As List(Of Double), _
                          ByVal lista2 As List(Of Int32), _
                          ByVal Variablelista1 As String, ByVal Variablelista2 As String) As Boolean
        ' Inserts a parent row, then one child statement per item of lista, all in a single
        ' transaction.
        Dim cn As NpgsqlConnection
        Dim tr As NpgsqlTransaction
        Dim cmd0 As NpgsqlCommand
        Dim si As Long
        Dim index As Integer
        Dim tsql3 As String
20:     cn = Nothing
30:     tr = Nothing
40:
50:
        Try
60:
70:
            ' Creates one command slot per item of lista. With an empty lista the array has no
            ' elements and the loop is skipped, so only the first statement is committed.
            Dim cmd(lista.Count - 1) As NpgsqlCommand
80:         cn = New cls_conexion_b2().AbrirBase
90:         tr = cn.BeginTransaction()
            'primera sentencia a ejecutar 
100:        cmd0 = New NpgsqlCommand(tSQl, cn)
            'devuelve el id del registro
110:        si = cmd0.ExecuteScalar()
120:        tSQL2 = Replace(tSQL2, VariableReemplazoSQL2, si)
130:        tsql3 = tSQL2
140:
            ' Each pass starts again from tsql3, the template that already holds the id, so values
            ' replaced for one item never leak into the next.
            For Each item In lista
150:            tSQL2 = tsql3
160:
                ' Reads lista2 at the same position as lista, so it needs at least as many items;
                ' a shorter lista2 throws here and rolls back everything. The Double item has any
                ' comma turned into a dot, so with id 7, item 3,5 and lista2 item 2, "values (@ID,
                ' @N, @C)" becomes "values (7, 3.5, 2)".
                Dim item2 As Double = lista2(index)
170:            tSQL2 = Replace(tsql3, Variablelista1, item.ToString.Replace(",", "."))
180:            tSQL2 = Replace(tSQL2, Variablelista2, item2)
190:            cmd(index) = New NpgsqlCommand(tSQL2, cn)
200:            cmd(index).Prepare()
210:            cmd(index).ExecuteNonQuery()
220:            index = index + 1
230:
            Next
240:        tr.Commit()
250:        Return True
        Catch ex As Exception
            ' A failure on any item rolls back the first statement and every item already run, so
            ' the method reports all or nothing.
            SaveError("Conexiones", "cls_conexion_b2", _
                      "SQLRollBack3", _
                      "Function", "System.Boolean", _
                      Err.Erl, ex, "")
270:        If Not tr Is Nothing Then tr.Rollback()
280:        Return False
        Finally
            If Not cn Is Nothing Then
                cn.Close()
                cn = Nothing
            End If
310:
        End Try
    End Function


    ''' <summary>
    ''' Runs three statements in the given order in one transaction. Each statement runs only if the
    ''' earlier ones succeeded, and any failure undoes all three.
    ''' </summary>
    Function SQLRollBack3(ByVal tSQl As String, ByVal tSQL2 As String, ByVal tSQL3 As String) As Boolean
        Dim cn As NpgsqlConnection
        Dim tr As NpgsqlTransaction
        Dim cmd1, cmd2, cmd3 As NpgsqlCommand
20:     cn = Nothing
30:     tr = Nothing
40:
        Try
50:
60:
70:
80:         cn = New cls_conexion_b2().AbrirBase
90:         tr = cn.BeginTransaction()
100:        cmd1 = New NpgsqlCommand(tSQl, cn)
110:        cmd1.Prepare()
120:        cmd1.ExecuteNonQuery()
130:        cmd2 = New NpgsqlCommand(tSQL2, cn)
140:        cmd2.ExecuteNonQuery()
150:        cmd3 = New NpgsqlCommand(tSQL3, cn)
160:        cmd3.ExecuteNonQuery()
170:        tr.Commit()
180:        Return True
        Catch ex As Exception
            SaveError("Conexiones", "cls_conexion_b2", _
                      "SQLRollBack3", _
                      "Function", "System.Boolean", _
                      Err.Erl, ex, "")
200:        If Not tr Is Nothing Then tr.Rollback()
210:        Return False
        Finally
            If Not cn Is Nothing Then
                cn.Close()
                cn = Nothing
            End If
240:
        End Try
    End Function

    ''' <summary>
    ''' Joins the two texts with ";" into one command, so both are sent as a single batch inside the
    ''' transaction. For example, "update a set x=1" and "delete from b" become "update a set
    ''' x=1;delete from b".
    ''' </summary>
    Public Function SQLRollBackVarios(ByVal tSQl As String, ByVal tsql1 As String) As Boolean
        Dim cn As NpgsqlConnection
        Dim tr As NpgsqlTransaction
        Dim cmd1 As NpgsqlCommand
10:     cn = Nothing
30:     tr = Nothing
40:
        Try
50:
60:         cn = New cls_conexion_b2().AbrirBase
70:         tr = cn.BeginTransaction()
80:         cmd1 = New NpgsqlCommand(tSQl & ";" & tsql1, cn)
90:         cmd1.ExecuteNonQuery()
100:        tr.Commit()
110:        Return True
        Catch ex As Exception
            SaveError("Conexiones", "cls_conexion_b2", _
                      "SQLRollBackVarios", _
                      "Function", "System.Boolean", _
                      Err.Erl, ex, "")
130:        If Not tr Is Nothing Then tr.Rollback()
140:        Return False
        Finally
            If Not cn Is Nothing Then
                cn.Close()
                cn = Nothing
            End If
170:
        End Try
    End Function
    ''' <summary>
    ''' Serialises a DataTable as JSON text of the form {"TableName" : [ {...}, ... ]}, with every
    ''' cell value written as a JSON string. Nothing is returned on failure.
    ''' </summary>
    Public Function GetJSONString(ByVal Dt As DataTable) As String
        Try
            Dim Str() As String
            Dim retStr As String
            Dim [cStr] As System.Text.StringBuilder
10:         ReDim Str(Dt.Columns.Count - 1)
20:         retStr = String.Empty
30:
            ' Builds a per-row template such as "id" : "id0¾","nombre" : "nombre1¾", where each
            ' value slot is the column caption plus its index plus ¾. A table with no columns
            ' makes the Substring throw, so the call returns Nothing.
            For idx1 As Integer = 0 To Dt.Columns.Count - 1
40:             Str(idx1) = Dt.Columns(idx1).Caption
50:             retStr = retStr & """" & Str(idx1) & """ : """ & Str(idx1) & idx1.ToString & "¾"","
60:
            Next
70:         retStr = retStr.Substring(0, retStr.Length - 1)
80:         [cStr] = New System.Text.StringBuilder()
90:         [cStr].Append("{""" & Dt.TableName & """ : [")
100:

            ' With no rows this loop is skipped, and the result is {"TableName" : []}.
            For idx As Integer = 0 To Dt.Rows.Count - 1
110:
                Dim rStr As String = retStr
120:            [cStr].Append("{")
130:
                ' Finds each slot through the column's ToString, so it matches only when that text
                ' equals the Caption used in the template. Backslashes are escaped before quotes,
                ' so the row (5, Ana) becomes {"id" : "5","nombre" : "Ana"} and a value a"b
                ' becomes a\"b.
                For idx1 As Integer = 0 To Dt.Columns.Count - 1
140:                rStr = rStr.Replace(Dt.Columns(idx1).ToString + idx1.ToString + "¾", Dt.Rows(idx)(idx1).ToString.Replace("\", "\\").Replace("""", "\"""))
150:
                Next
160:            [cStr].Append(rStr & "},")
170:
            Next
180:        [cStr] = New System.Text.StringBuilder([cStr].ToString.TrimEnd(","c))
190:        [cStr].Append("]}")
200:        Return [cStr].ToString()
        Catch ex As Exception
            SaveError("Conexiones", "cls_conexion_b2", _
                      "GetJSONString", _
                      "Function", "System.String", _
                      Err.Erl, ex, "")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Serialises every table of the DataSet into one JSON object keyed by table name, each table
    ''' holding an array of row objects with all values written as strings.
    ''' </summary>
    Public Function creartextojson(ByVal tab As DataSet) As String
        Try
            Dim str As System.Text.StringBuilder
10:         str = New System.Text.StringBuilder()
20:         str.Append("{")
30:
            ' The TrimEnd after each table removes the comma after its last row. The TrimEnd after
            ' this loop removes the comma left after the last table's "]".
            For Each Dt As Data.DataTable In tab.Tables
                Dim Campos() As String
                Dim retStr As String
40:             ReDim Campos(Dt.Columns.Count - 1)
50:             retStr = String.Empty
60:
                ' Uses the same slot template as GetJSONString, so a table with no columns makes
                ' the Substring throw and the whole call return Nothing.
                For idx1 As Integer = 0 To Dt.Columns.Count - 1
70:                 Campos(idx1) = Dt.Columns(idx1).Caption
80:                 retStr = retStr & """" & Campos(idx1) & """ : """ & Campos(idx1) & idx1.ToString & "¾"","
90:
                Next
100:            retStr = retStr.Substring(0, retStr.Length - 1)
110:            str.Append("""" & Dt.TableName & """ : [")
120:
                ' With no rows this loop never runs, so the table is written as "Name" : [] with
                ' no type row.
                For idx As Integer = 0 To Dt.Rows.Count - 1
130:
                    Dim rStr As String = retStr
140:
                    ' Before the first data row, an extra object is written whose values are the
                    ' columns' .NET type names, for example {"id" : "System.Int32"}. This lets a
                    ' reader recover types even though the data values are all strings.
                    If idx = 0 Then
150:                    str.Append("{")
160:
                        For idx1 As Integer = 0 To Dt.Columns.Count - 1
170:                        rStr = rStr.Replace(Dt.Columns(idx1).ToString + idx1.ToString + "¾", Dt.Columns(idx1).DataType.FullName)
180:
                        Next
190:                    str.Append(rStr & "},")
200:
                        ' Resets rStr to the untouched template so the data row below can still
                        ' find its slots.
                        rStr = retStr
                    End If
210:                str.Append("{")
220:
                    ' Fills the slots with the row's values, escaping backslashes before quotes as
                    ' in GetJSONString.
                    For idx1 As Integer = 0 To Dt.Columns.Count - 1
230:                    rStr = rStr.Replace(Dt.Columns(idx1).ToString + idx1.ToString + "¾", Dt.Rows(idx)(idx1).ToString.Replace("\", "\\").Replace("""", "\"""))
240:
                    Next
250:                str.Append(rStr & "},")
260:
                Next
270:            str = New System.Text.StringBuilder(str.ToString.TrimEnd(","c))
280:            str.Append("],")
290:
            Next
300:        str = New System.Text.StringBuilder(str.ToString.TrimEnd(","c))
310:        str.Append("}")
320:        Return str.ToString()
        Catch ex As Exception
            SaveError("Conexiones", "cls_conexion_b2", _
                      "creartextojson", _
                      "Function", "System.String", _
                      Err.Erl, ex, "")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Turns JSON text back into a DataSet by converting it to an XmlDocument with Json.NET and
    ''' then reading that XML. Json.NET needs the root object to have exactly one property, and any
    ''' other input ends in the Catch with Nothing. ReadXml infers the schema, so the columns come
    ''' back as strings.
    ''' </summary>
    Public Function cargartextojson(ByVal valores As String) As DataSet
        Try
            Dim doc As System.Xml.XmlDocument
            Dim dataSet As DataSet
20:         doc = Newtonsoft.Json.JsonConvert.DeserializeXmlNode(valores)
30:         dataSet = New DataSet()
40:         dataSet.ReadXml(New System.Xml.XmlNodeReader(doc))
50:         Return dataSet
        Catch ex As Exception
            SaveError("Conexiones", "cls_conexion_b2", _
                      "cargartextojson", _
                      "Function", "System.Data.DataSet", _
                      Err.Erl, ex, "")
            Return Nothing
        End Try
    End Function
End Class
End Namespace
