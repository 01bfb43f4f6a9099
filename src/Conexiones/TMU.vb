' Builds the rows that a TMU print layout is printed from, and the sums used to size that layout.
' Datos reads the print fields configured in impresion_tmu_datos, impresion_tmu_datos_cliente and
' clientes_campos. It fills the client-header fields from the client record and from the call's
' arguments, then returns all of them as one table. Diseño returns the same three sources without
' filling any values. RegisrosEncabezado and RegisrosPie add up per-field weights over those
' tables for the header and footer, and cmCorreccion returns a fixed adjustment chosen by length
' and item count. The only state kept between calls is the value held by LineasMax.
Imports Errores
Imports Newtonsoft.Json
Namespace Conexiones
Public Class TMU

    ''' <summary>
    ''' Backing value for LineasMax. Every index argument reads and writes this one value.
    ''' </summary>
    Private _lineasMax As Integer

    ''' <summary>
    ''' Returns one row per printable field, with columns such as etiqueta, valor, formato_valor,
    ''' orden_tmu and encabezado. When EsUnaPrecuenta is True, every query also requires
    ''' en_precuenta=true, so only fields marked for precuentas appear. The client idCliente must
    ''' exist, because its row is read as Rows(0), which throws when the query returns nothing.
    ''' </summary>
    Public Function Datos(ByVal idCliente As Int64, ByVal Factura As String, Optional ByVal Cajero As String = "", Optional ByVal caja As String = "", Optional ByVal Hombres As String = "", Optional ByVal Mujeres As String = "", Optional ByVal Pax As String = "", Optional ByVal Mesa As String = "", Optional ByVal FormaPago As String = "", Optional ByVal EsUnaPrecuenta As Boolean = False, Optional ByVal NombreMesa As String = "", Optional ByVal PuntosGanados As Integer = 0, Optional ByVal Pagado As Double = 0, Optional ByVal Vuelto As Double = 0) As DataTable

        Dim strconsulta As String = ""
        Dim strconsultaCliente As String = ""
        Dim cedula As String, nombre As String, puntos As Double
        ' The SQL blanks the label when ver_etiqueta is false, so callers can print etiqueta
        ' without checking the flag.
        If EsUnaPrecuenta = False Then strconsulta = "Select id ,case when ver_etiqueta=true then Etiqueta else '' end as etiqueta,valor,formato_etiqueta,formato_valor ,orden_tmu,encabezado,tabla_id,alineacion,retorno,espacios from impresion_tmu_datos where imprimir_tmu=true order by orden_tmu "
        ' Each client custom field takes its value from clientes_datos for this client. max()
        ' reduces duplicate entries to one value and yields NULL when the client has none.
        If EsUnaPrecuenta = False Then strconsultaCliente = "Select id,  case when ver_etiqueta=true then  etiqueta_tmu else ' ' end as Etiqueta,(Select max(dato_cliente) from clientes_datos cd where cd.id_cliente_campo=cc.id  and cd.id_cliente=" & idCliente & ") as valor ,formato_etiqueta,formato_valor  ,orden_tmu,encabezado,tabla_id,alineacion,retorno,espacios from clientes_campos cc where id>0 and imprimir_tmu=true  order by orden_tmu "

        If EsUnaPrecuenta = True Then strconsulta = "Select id ,case when ver_etiqueta=true then Etiqueta else '' end as etiqueta,valor,formato_etiqueta,formato_valor ,orden_tmu,encabezado,tabla_id,alineacion,retorno,espacios from impresion_tmu_datos where imprimir_tmu=true and en_precuenta=true order by orden_tmu "
        If EsUnaPrecuenta = True Then strconsultaCliente = "Select id,  case when ver_etiqueta=true then  etiqueta_tmu else ' ' end as Etiqueta,(Select max(dato_cliente) from clientes_datos cd where cd.id_cliente_campo=cc.id   and cd.id_cliente=" & idCliente & ") as valor ,formato_etiqueta,formato_valor  ,orden_tmu,encabezado,tabla_id,alineacion,retorno,espacios from clientes_campos cc where id>0 and imprimir_tmu=true and cc.en_precuenta=true  order by orden_tmu "


        Dim strConsultaClientedatos As String
        ' Both queries load into one DataSet, as the tables empresa and cliente.
        Dim DsLocal As DataSet = New cls_conexion().Ds(strconsulta, strconsultaCliente, "empresa", "cliente")
        'Necesito leer los datos del  cliente


        strConsultaClientedatos = "Select cedula, apellido || ' ' || nombre as nombre,tienepuntos, puntos from clientes where id=" & idCliente

        Dim strConsultaCamposTMU As String = ""
        ' Client-header fields come back with an empty text valor, and the loop below fills them
        ' by id.
        If EsUnaPrecuenta = False Then strConsultaCamposTMU = "Select id,case when ver_etiqueta=true then Etiqueta else '' end as etiqueta,''::text as valor,formato_etiqueta,formato_valor ,orden_tmu,encabezado,tabla_id,alineacion,retorno,espacios from impresion_tmu_datos_cliente where imprimir_tmu=true order by orden_tmu"
        If EsUnaPrecuenta = True Then strConsultaCamposTMU = "Select id,case when ver_etiqueta=true then Etiqueta else '' end as etiqueta,''::text as valor,formato_etiqueta,formato_valor ,orden_tmu,encabezado,tabla_id,alineacion,retorno,espacios from impresion_tmu_datos_cliente where imprimir_tmu=true and en_precuenta=true order by orden_tmu"

        Dim DsClientes As DataSet = New cls_conexion().Ds(strConsultaClientedatos, strConsultaCamposTMU, "cliente", "datos")
        cedula = DsClientes.Tables("cliente").Rows(0).Item("cedula")
        nombre = DsClientes.Tables("cliente").Rows(0).Item("nombre")
        puntos = DsClientes.Tables("cliente").Rows(0).Item("puntos")
        Dim tienepuntos As Boolean = DsClientes.Tables("cliente").Rows(0).Item("tienepuntos")
        ' The fixed ids map as follows: 1 is the name (apellido then nombre), 2 the cedula, 3 to 8
        ' the Cajero, caja, Hombres, Mujeres, Pax and NombreMesa arguments, 10 the current time
        ' and 11 FormaPago. A row whose id matches none of these keeps an empty valor.
        For Each d In DsClientes.Tables("datos").Rows
            If d("id") = 1 Then d("valor") = nombre
            If d("id") = 2 Then d("valor") = cedula
            If d("id") = 3 Then d("valor") = Cajero
            If d("id") = 4 Then d("valor") = caja
            If d("id") = 5 Then d("valor") = Hombres
            If d("id") = 6 Then d("valor") = Mujeres
            If d("id") = 7 Then d("valor") = Pax
            If d("id") = 8 Then d("valor") = NombreMesa
            If d("id") = 9 Then
                ' With Pais_id 1 the invoice number is prefixed with the establishment and the
                ' register. For example, numero_establecimiento 001, caja 002 and Factura 123 give
                ' 001-002-123. Any other country prints Factura alone.
                If Variables.mod_variablesglobales.Pais_id = 1 Then
                    d("valor") = Variables.mod_variablesglobales.numero_establecimiento & "-" & caja & "-" & Factura
                Else
                    d("valor") = Factura
                End If
            End If
            If d("id") = 10 Then d("valor") = Now
            If d("id") = 11 Then d("valor") = FormaPago
            If d("id") = 12 Then
                ' Earned points print only when the points system is on, the client has
                ' tienepuntos, and the stored balance is above zero. Otherwise valor stays empty.
                If Variables.mod_variables_setup.con_sistema_puntos = True Then
                    If tienepuntos = True Then
                        If puntos > 0 Then d("valor") = PuntosGanados
                    End If
                End If
            End If
            ' Id 13 shows the new balance under the same three conditions. For example, a stored
            ' 120 plus 5 earned prints 125.
            If d("id") = 13 Then
                If Variables.mod_variables_setup.con_sistema_puntos = True Then
                    If tienepuntos = True Then
                        If puntos > 0 Then d("valor") = PuntosGanados + puntos
                    End If
                End If
            End If

            ' The paid and change amounts are filled only on 80-column machines. Elsewhere, ids 14
            ' and 15 print empty.
            If Variables.mod_variables_maquinas.formato_80col = True Then
                If d("id") = 14 Then d("valor") = Pagado
                If d("id") = 15 Then d("valor") = Vuelto
            End If


        Next
        'Configuro las etiquetas 

        Dim Dt As DataTable = New DataTable
        ' Merging into an empty table adopts the first table's columns. With no primary key the
        ' rows are appended, so the result holds the company fields, then the client-header
        ' fields, then the client custom fields, each block in orden_tmu order.
        Dt.Merge(DsLocal.Tables("empresa"))
        Dt.Merge(DsClientes.Tables("Datos"))
        Dt.Merge(DsLocal.Tables("cliente"))
        Return Dt
    End Function

    ''' <summary>
    ''' Every index value reads and writes the same _lineasMax, so obj(14) and obj(21) return the
    ''' same number.
    ''' </summary>
    Default Public Property LineasMax(ByVal cmFactura As Double) As Integer
        Get
            Return _lineasMax
        End Get
        Set(ByVal value As Integer)
            _lineasMax = value
        End Set
    End Property

    ''' <summary>
    ''' Adds a weight for each printed header field (encabezado=true) across all three field tables:
    ''' 0.7 for formato_valor 4 or 5, and 0.418 otherwise. For example, three plain fields and one
    ''' of format 4 give 3 × 0.418 + 0.7 = 1.954. The sum ignores en_precuenta, so a precuenta gets
    ''' the same total.
    ''' </summary>
    Function RegisrosEncabezado() As Double
        Dim sqlconsulta As String = "select sum(valor) from((select sum(case when formato_Valor=4  then 0.7 when formato_valor=5 then 0.7 else 0.418 End) as Valor from impresion_tmu_datos where imprimir_tmu=true  and encabezado=true)union all(select sum(case when formato_Valor=4  then 0.7 when formato_valor=5 then 0.7 else 0.418 End) as valor  from impresion_tmu_datos_cliente where imprimir_tmu=true  and encabezado=true)union all(select  sum(case when formato_Valor=4  then 0.7 when formato_valor=5 then 0.7 else 0.418 End)  as valor  from clientes_campos where imprimir_tmu=true  and encabezado=true)) as valor "
        Return New cls_conexion().RetEscalar(sqlconsulta)

    End Function

    ''' <summary>
    ''' Uses the same weighting as RegisrosEncabezado, applied to the fields with encabezado=false.
    ''' </summary>
    Function RegisrosPie() As Double
        Dim sqlconsulta As String = "select sum(valor) from((select sum(case when formato_Valor=4  then 0.7 when formato_valor=5 then 0.7 else 0.418 End) as Valor from impresion_tmu_datos where imprimir_tmu=true  and encabezado=false)union all(select sum(case when formato_Valor=4  then 0.7 when formato_valor=5 then 0.7 else 0.418 End) as valor  from impresion_tmu_datos_cliente where imprimir_tmu=true  and encabezado=false)union all(select  sum(case when formato_Valor=4  then 0.7 when formato_valor=5 then 0.7 else 0.418 End)  as valor  from clientes_campos where imprimir_tmu=true  and encabezado=false)) as valor "
        Return New cls_conexion().RetEscalar(sqlconsulta)

    End Function

    ''' <summary>
    ''' Returns the three field sets in the same order as Datos, but without filling values or
    ''' filtering by en_precuenta. The clientes_campos query selects Campo, imprimir_tmu and
    ''' ver_etiqueta instead of a value. The merge therefore adds those columns, and the rows from
    ''' the other two tables leave them empty. Its Etiqueta is shown even where ver_etiqueta is
    ''' false.
    ''' </summary>
    Function Diseño() As DataTable
        Dim strconsulta As String = "Select id ,case when ver_etiqueta=true then Etiqueta else '' end as etiqueta,valor,formato_etiqueta,formato_valor ,orden_tmu,encabezado,tabla_id,alineacion from impresion_tmu_datos where imprimir_tmu=true order by orden_tmu "
        Dim strconsultaCliente As String = "Select id, descripcion as Campo,  etiqueta_tmu as Etiqueta,imprimir_tmu,ver_etiqueta ,formato_etiqueta,formato_valor  ,orden_tmu,encabezado,tabla_id,alineacion from clientes_campos cc where id>0 and imprimir_tmu=true  order by orden_tmu "
        Dim DsLocal As DataSet = New cls_conexion().Ds(strconsulta, strconsultaCliente, "empresa", "cliente")
        Dim strConsultaCamposTMU As String
        strConsultaCamposTMU = "Select id,etiqueta,''::text as valor,formato_etiqueta,formato_valor ,orden_tmu,encabezado,tabla_id,alineacion from impresion_tmu_datos_cliente where imprimir_tmu=true order by orden_tmu"
        ' This single-query call names its table datos, which the merge below looks up as Datos.
        Dim DsClientes As DataSet = New cls_conexion().Ds(strConsultaCamposTMU, "datos")
        Dim Dt As DataTable = New DataTable
        Dt.Merge(DsLocal.Tables("empresa"))
        Dt.Merge(DsClientes.Tables("Datos"))

        Dt.Merge(DsLocal.Tables("cliente"))

        Return Dt
    End Function

    ''' <summary>
    ''' Looks up a fixed adjustment from cmLargo and the combined count cantConsumo + cantSub. For
    ''' example, cmLargo 21 with cantConsumo 3 and cantSub 1 gives a total of 4 and returns 0.5,
    ''' while cmLargo 14 with the same total returns -0.3. Any other cmLargo, and any total below 2
    ''' or above 20, falls through to 0.
    ''' </summary>
    Function cmCorreccion(Optional cmLargo As Double = 0, Optional cantConsumo As Integer = 0, Optional ByVal cantSub As Integer = 0) As Double
        ' This is an exact comparison on a Double, so 21.0 matches but 20.9 does not.
        If cmLargo = 21 Then
            If (cantConsumo + cantSub) = 2 Then Return 0.3
            If (cantConsumo + cantSub) = 3 Then Return 0.5
            If (cantConsumo + cantSub) = 4 Then Return 0.5
            If (cantConsumo + cantSub) = 5 Then Return 0.4
            If (cantConsumo + cantSub) = 6 Then Return 0.2
            If (cantConsumo + cantSub) = 7 Then Return 0.1
            If (cantConsumo + cantSub) = 8 Then Return 0.2
            If (cantConsumo + cantSub) = 9 Then Return 0.2
            If (cantConsumo + cantSub) = 10 Then Return 0.2
            If (cantConsumo + cantSub) = 11 Then Return 0
            If (cantConsumo + cantSub) = 12 Then Return 0
            If (cantConsumo + cantSub) = 13 Then Return -0.1
            If (cantConsumo + cantSub) = 14 Then Return -0.1
            If (cantConsumo + cantSub) = 15 Then Return -0.1
            If (cantConsumo + cantSub) = 16 Then Return -0.1
            If (cantConsumo + cantSub) = 17 Then Return -0.2
            If (cantConsumo + cantSub) = 18 Then Return -0.2
            If (cantConsumo + cantSub) = 19 Then Return -0.2
            If (cantConsumo + cantSub) = 20 Then Return -0.2
        ElseIf cmLargo = 14 Then
            If (cantConsumo + cantSub) = 2 Then Return -0.2
            If (cantConsumo + cantSub) = 3 Then Return -0.3
            If (cantConsumo + cantSub) = 4 Then Return -0.3
            If (cantConsumo + cantSub) = 5 Then Return -0.3
            If (cantConsumo + cantSub) = 6 Then Return -0.6
            If (cantConsumo + cantSub) = 7 Then Return -0.5
            ' With cmLargo 14, every total from 8 to 20 returns 0.
            If (cantConsumo + cantSub) = 8 Then Return 0
            If (cantConsumo + cantSub) = 9 Then Return 0
            If (cantConsumo + cantSub) = 10 Then Return 0
            If (cantConsumo + cantSub) = 11 Then Return 0
            If (cantConsumo + cantSub) = 12 Then Return 0
            If (cantConsumo + cantSub) = 13 Then Return 0
            If (cantConsumo + cantSub) = 14 Then Return 0
            If (cantConsumo + cantSub) = 15 Then Return 0
            If (cantConsumo + cantSub) = 16 Then Return 0
            If (cantConsumo + cantSub) = 17 Then Return 0
            If (cantConsumo + cantSub) = 18 Then Return 0
            If (cantConsumo + cantSub) = 19 Then Return 0
            If (cantConsumo + cantSub) = 20 Then Return 0
        End If
        Return 0
    End Function

End Class
End Namespace
