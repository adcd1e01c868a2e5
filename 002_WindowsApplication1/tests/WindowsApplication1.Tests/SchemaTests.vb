Imports System.IO
Imports System.Collections.Generic
Imports System.Linq
Imports WindowsApplication1

' A database loaded from db/schema.sql, and the reportes.mdb that the build puts beside the
' program, hold every table that the code of the three programs names, with the columns that it
' reads and writes. Checked with the program's own check (General.fControlCampo).
Public Class SchemaTests

    ' "table column column ...", gathered from the SQL and the readers of the three programs.
    Private Shared ReadOnly Principal As String() = {
        "cfggeneral empresa cuit agrupacion1 agrupacion2 agrupacion3 diasdepuracion depurarlogs dirbdatt" &
            " sincronizaratt",
        "cfgasistencia asis_extras_maximo asis_extras_minimo asis_proceso_en_ejecucion asis_archivo_ssjj" &
            " asis_nocturnas_discriminar asis_leer_reloj_al_procesar asis_cualquiereventozk asis_horasfijas" &
            " asis_digitos_legajo asis_extension_busqueda asis_nocturnas asis_nocturnas_desde asis_nocturnas_hasta" &
            " asis_sabado_ingles_concepto asis_sabado_ingles_inicio asis_proceso_automatico" &
            " asis_proceso_automatico_desde asis_proceso_automatico_hasta asis_proceso_automatico_frecuencia_tipo" &
            " asis_proceso_automatico_frecuencia_cantidad",
        "cfgcomunicacion com_ftp com_ftp_server com_ftp_puerto com_ftp_usuario com_ftp_clave" &
            " com_comunicacion_en_ejecucion com_formato_salida com_inicio com_fin com_frecuencia_tipo" &
            " com_frecuencia_cantidad com_automatico com_borrar com_actualizar_fecha_hora com_archivo_lectura" &
            " com_formato_archivo_lectura com_minutos_duplicado com_estacion",
        "cfgaccesos acc_timeout acc_reintentos acc_duplicadas acc_lotecomandos acc_sincroauto acc_difmax" &
            " acc_mail_act acc_mail_at_sincom acc_mail_at_fuehor acc_mail_at_ficerr acc_smtp_url acc_smtp_pto" &
            " acc_smtp_usu acc_smtp_psw acc_smtp_rte acc_smtp_des acc_et_sincom acc_et_fuehor acc_et_ficerr acc_debug" &
            " acc_mail_visitado acc_imprimir_credencial_visita acc_perfilvisitas acc_smtp_ssl",
        "cfgsincropersonas sincro_automatica desde hasta archivo ultimasincrofecha ultimasincrohora" &
            " ultimasincrotipo idestacion frecuenciatipo frecuenciacantidad defaultasistencia defaultaccesos",
        "usuarios usuario_id usuario_apellido usuario_nombre usuario_login usuario_clave permiso_registros" &
            " permiso_usuarios permiso_comunicacion_cfg permiso_registradores permiso_asistencia_cfg permiso_horarios" &
            " permiso_feriados permiso_justificaciones permiso_grupos permiso_personas permiso_categorias" &
            " permiso_novedades permiso_mmd_fichadas permiso_mmd_horario permiso_mmd_justificaciones permiso_mmd_otros" &
            " permiso_procesos permiso_mantenimiento permiso_estaciones permiso_download permiso_upload" &
            " permiso_conceptos permiso_accesos_cfg permiso_accesos_horarios permiso_accesos_accesos" &
            " permiso_accesos_perfiles permiso_accesos_notificaciones permiso_accesos_visitas permiso_sincro" &
            " permiso_auditoria permiso_accesos_visitas_manual permiso_accesos_reportes permiso_personas_listado" &
            " permiso_asistencia_reportes permiso_sistema_cfg permiso_accesos_operaciones permiso_envioreportes",
        "auditoria idauditoria aud_fecha aud_idusuario aud_funcion aud_operacion aud_antes aud_despues",
        "agrupacion1 idagrupacion1 agrup1_codigo agrup1_descripcion",
        "agrupacion2 idagrupacion2 agrup2_codigo agrup2_descripcion",
        "agrupacion3 idagrupacion3 agrup3_codigo agrup3_descripcion",
        "categorias idcategoria cat_descripcion cat_ausencia cat_tarde cat_anticipada cat_psp cat_pausa" &
            " cat_feriado cat_franco cat_pausa_horario",
        "personas idpersona per_legajo per_apellido per_nombre per_nombre_corto per_numero per_tarjeta" &
            " per_fecha_alta per_fecha_baja per_agrupacion1 per_agrupacion2 per_agrupacion3 per_horario per_categoria" &
            " per_inicio_rotacion per_extras per_sabado_ingles per_primera_ultima per_tipo per_privilegio_reloj" &
            " per_clave_reloj per_idperfil per_tipo_persona per_destino per_empresa_visita per_vencimiento1" &
            " per_vencimiento2 per_direccion per_telefono per_fechanacimiento per_horasfijas per_mail per_pin_pendrive" &
            " per_tmpface per_lenface per_tmpface_vl per_lenface_vl per_tmpface_fc per_lenface_fc per_cuil",
        "huellas idpersona hue_dedo hue_tmp hue_tamano",
        "huellasfpvl idpersona hue_dedo hue_tmp",
        "huellasfc idpersona hue_dedo hue_tmp",
        "horarios idhorario hor_codigo hor_descripcion hor_calculo hor_tipo hor_tole1 hor_tole2 hor_tols1" &
            " hor_tols2 hor_pausa_descontar hor_pausa_paga_extra hor_horasfijas",
        "jornadas_partidas idjornada jor_idhorario jor_diasstr jor_diasnum jor_e1 jor_e2 jor_s1 jor_s2 jor_exe" &
            " jor_exs jor_ext1 jor_ext2 jor_ext3",
        "jornadas_corridas idjornada jor_idhorario jor_diasstr jor_diasnum jor_e1 jor_s1 jor_exe jor_exs jor_ext1" &
            " jor_ext2 jor_ext3 jor_pausa_e jor_pausa_s jor_pausa_tiempo",
        "jornadas_flexibles idjornada jor_idhorario jor_diasstr jor_diasnum jor_concepto1 jor_concepto2" &
            " jor_concepto3 jor_cantidad1 jor_cantidad2 jor_cantidad3 jor_entrada_tope jor_cambio_dia" &
            " jor_entradaminima",
        "feriados idferiado fer_fecha fer_fechastr fer_descripcion fer_paganormales fer_pagaferiado fer_cruce_dia",
        "justificaciones idjustificacion jus_codigo jus_descripcion jus_exportacion_horas jus_exportacion_veces" &
            " jus_pagahoras jus_premio",
        "conceptos idconcepto con_etiqueta con_tipo con_exportacion con_codigo con_ul con_tolerancia" &
            " con_seleccionable",
        "novedades idnovedad nov_descripcion nov_desde nov_hasta nov_desdestr nov_hastastr nov_tipo nov_afecta" &
            " nov_horario nov_justificacion nov_anormalidad nov_fer_paga_normales nov_fer_paga_extras" &
            " nov_fer_cruce_dia nov_dias",
        "rel_novedad_persona idnovedad idpersona",
        "estaciones idestacion est_descripcion",
        "registradores idreloj rel_descripcion rel_numero rel_modelo rel_tipo_comunicacion rel_ip rel_tcp" &
            " rel_serie rel_velocidad rel_archivo rel_clave rel_activo rel_borrar rel_estacion rel_estado rel_eslector" &
            " rel_controlasistencia rel_tipoacceso rel_tiempoapertura rel_modotarjeta rel_numeroserie",
        "rel_persona_registradores idpersona idreloj",
        "fichadas idfichada fichada_fecha fichada_hora fichada_numero fichada_registrador fichada_evento" &
            " fichada_estado fichada_idpersona fichada_idresultado fichada_visitado fichada_idreloj",
        "transacciones fecha hora legajo idreloj ides",
        "comandos idcomando cmd_idreloj cmd_comando cmd_descripcion",
        "alertastecnicos alr_fecha alr_hora alr_idreloj alr_descripcion alr_informacion",
        "resultados idresultado res_fecha res_idpersona res_tipo_horario res_calculo res_tole1 res_tole2" &
            " res_tols1 res_tols2 res_pausa_descontar res_pausa_paga_extras res_e1 res_e2 res_s1 res_s2 res_exe" &
            " res_exs res_paue res_paus res_paut res_ext1 res_ext2 res_ext3 res_anore1 res_anore2 res_anors1" &
            " res_anors2 res_cantidad1 res_cantidad2 res_cantidad3 res_concepto1 res_concepto2 res_concepto3" &
            " res_entrada_tope res_feriadoextras res_feriadonormales res_autorizacion_extras res_idferiado" &
            " res_justificacion1 res_justificacion2 res_justificacion3 res_justificacion4 res_cambio_dia res_idhorario" &
            " res_sabado_ingles res_primera_ultima res_feriado_cruce_dia res_feriado_manana res_horasfijas" &
            " res_entradaminima res_observacion",
        "fichadasresultado idresultado fichada_res_fecha fichada_res_hora",
        "accesoshorarios idhorario horacc_codigo horacc_descripcion horacc_desde horacc_hasta horacc_lunes" &
            " horacc_martes horacc_miercoles horacc_jueves horacc_viernes horacc_sabado horacc_domingo",
        "accesosaccesos idacceso acc_descripcion acc_codigo",
        "rel_acceso_registradores idacceso idreloj",
        "accesosperfiles idperfil per_descripcion",
        "accesosrelperfilregistradoreshorarios idperfil idreloj idhorario1 idhorario2",
        "accesosnotificaciones idnotificacion not_activa not_mail not_codigo not_descripcion not_pantalla" &
            " not_registrador not_evento not_persona not_rtte not_dtno",
        "reportesplantillas idplantilla plantilla tiporeporte apellido nombre categoria agrupacion1 persona" &
            " agrupacion2 agrupacion3 agrupadopor orden totalparcial faltajustificar expoarchivo expopantalla" &
            " archivoexpo formatoexpo tipoexpo agruparexpo saltopagina hojaletter formatosimple formatoasispro" &
            " tipopersona tipoevento visitado empresavisita registrador formatohoras fichainfnoc fichainfpausas" &
            " reshoinfreducido reshoinfhelio justificacion anormalidad personasconfichadas personasconhorario",
        "reportesenvios idenvio descripcion idplantilla mesanterior diaenvio lunes martes miercoles jueves" &
            " viernes sabado domingo diasdesde diashasta horaenvio ultimoenvio mail",
        "rptanorminf fecha idpersona legajo apynom agrupacion1 agrupacion2 agrupacion3 categoria fichadas" &
            " fechadate horario justificaciones anormalidades",
        "rptentsainf fecha legajo apynom observaciones cuil",
        "rptfichainf fecha legajo apynom observaciones hnocferiado hdescuento hreales cuil",
        "rptreshoinf legajo apynom hnocextras4 hnocferiado hdescuento hreales",
        "rptestadistica concepto valor porcentaje justificacion",
        "rpthsentfic idpersona legajo apynom agrupacion1 agrupacion2 agrupacion3 categoria fecha hora fechahora" &
            " difant difpu",
        "rptacceventos idpersona apynom agrupacion1 agrupacion2 agrupacion3 categoria fecha fechadate evento" &
            " observacion hora empresavisita visitado registrador idfichada",
        "rptlsthorariosasistencia id codigo descripcion tipo calculo tole1 tols1 tole2 tols2 pausa_descontar" &
            " idjornada dias e1 s1 e2 s2 exe exs ext1 ext2 ext3 pausa_e pausa_s pausa_tiempo concepto1 cantidad1" &
            " concepto2 cantidad2 concepto3 cantidad3 entrada_tope",
        "expossjj idpersona legajo apynom agrupacion1 agrupacion2 agrupacion3 categoria concepto_etiqueta" &
            " concepto_codigo concepto_expo concepto_tipo concepto_valor fecha"}

    ' The tables that the report code fills in reportes.mdb through the Jet provider (the same
    ' columns), and the grouping names that it keeps there.
    Private Shared ReadOnly Reportes As String() = Principal.Where(Function(t) t.StartsWith("rpt") OrElse t.StartsWith("expossjj ")).
        Concat({"cfggeneral agrupacion1 agrupacion2 agrupacion3"}).ToArray()

    ''' <summary>
    ''' Each table.column that fControlCampo can't find in the new PostgreSQL database ends up in
    ''' the list, so a failing Assert.Empty prints every gap at once rather than only the first. The
    ''' string from NuevaBase goes in as the location, which is where the provider takes the
    ''' database name.
    ''' </summary>
    <Fact>
    Public Sub LaBaseTieneLasTablasYColumnasQueElCodigoNombra()
        ' The connection string goes through the program's own OLE DB provider with the asistencia
        ' login. Only the Principal entries are checked, and every one of them is checked.
        Assert.Empty(Faltantes("Provider=PostgreSQL OLE DB Provider;Data Source=127.0.0.1;location=" & NuevaBase("prueba_esquema") & ";User ID=asistencia;password=asistencia;", Principal))
    End Sub

    ''' <summary>
    ''' reportes.mdb has to be beside the program's build output, because that is the file this test
    ''' opens, not a copy kept with the tests.
    ''' </summary>
    <Fact>
    Public Sub ReportesMdbJuntoAlProgramaTieneLasTablasDeLosReportes()
        ' Assembly.Location of the assembly that declares General gives the program's build
        ' folder, and reportes.mdb is expected there.
        Dim carpeta As String = Path.GetDirectoryName(GetType(General).Assembly.Location)
        ' The same check runs through the Jet 4.0 provider against the Reportes list only: the rpt
        ' tables, expossjj, and the three grouping columns of cfggeneral.
        Assert.Empty(Faltantes("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & carpeta & "\reportes.mdb;", Reportes))
    End Sub

    ''' <summary>
    ''' Returns the "table.column" names that fControlCampo reports as missing, in the order of the
    ''' list. For example, "huellasfc idpersona hue_dedo hue_tmp" means table huellasfc with three
    ''' checks, and a missing hue_tmp adds "huellasfc.hue_tmp". An entry holding only a table name
    ''' adds no checks at all.
    ''' </summary>
    Private Shared Function Faltantes(cadena As String, tablas As String()) As List(Of String)
        ' Misses are gathered rather than asserted one by one, so one run shows every absent
        ' column.
        Dim faltan As New List(Of String)
        ' The program's own OleDbConnection (the type of General.oCNX), compiled into it beside System.Data's.
        Dim cnx As Object = Activator.CreateInstance(GetType(General).GetField("oCNX").FieldType, cadena)
        ' Each string in the list is a table name followed by its columns, separated by single
        ' spaces. The continuation pieces in Principal each start with one space, so no empty
        ' token comes out of the joins.
        For Each t As String In tablas
            ' Splitting on a single space means two spaces in a row would give an empty name, and
            ' that empty name would then be checked as a column.
            Dim nombres As String() = t.Split(" "c)
            ' The loop starts at 1 because index 0 is the table name. It is not a column to check.
            For i As Integer = 1 To nombres.Length - 1
                ' fControlCampo takes the column first and the table second. cnx is typed Object,
                ' so the program's connection instance is handed over as it is, and its runtime
                ' type has to match the parameter of fControlCampo.
                If Not General.fControlCampo(nombres(i), nombres(0), cnx) Then faltan.Add(nombres(0) & "." & nombres(i))
            Next
        Next
        ' Close is a late-bound call on the Object-typed connection, resolved at run time against
        ' the program's connection type.
        cnx.Close()
        ' An empty list means every column of every listed table was found.
        Return faltan
    End Function
End Class
