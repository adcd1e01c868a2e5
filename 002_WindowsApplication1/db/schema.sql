-- Main database of the attendance and access-control system, for PostgreSQL.
-- Every table and column that the three programs read or write, with the types their values
-- need: dates kept as 'yyyyMMdd' (or 'dd/MM/yyyy') text, times as minutes after midnight,
-- 'S'/'N' and '0'/'1' flags as one-character text, Jet BIT columns as boolean. Lengths are the
-- ones the database check routine (General.ControlBD.vb, fControlBD) gives; the indexes are the ones it
-- creates, so it finds everything in place.

-- The PostgreSQL branches write day-first date literals (FormAuditoria, auditoria inserts).
DO $$ BEGIN EXECUTE format('ALTER DATABASE %I SET datestyle TO %L', current_database(), 'ISO, DMY'); END $$;

-- Settings

CREATE TABLE cfggeneral (
    empresa varchar,
    cuit varchar,
    agrupacion1 varchar,
    agrupacion2 varchar,
    agrupacion3 varchar,
    diasdepuracion integer,
    depurarlogs boolean,
    dirbdatt varchar(200),
    sincronizaratt boolean
);

CREATE TABLE cfgasistencia (
    asis_extras_maximo integer,
    asis_extras_minimo integer,
    asis_proceso_en_ejecucion varchar(1),
    asis_archivo_ssjj varchar(250),
    asis_nocturnas_discriminar varchar(1),
    asis_leer_reloj_al_procesar varchar(1),
    asis_cualquiereventozk boolean,
    asis_horasfijas integer,
    asis_digitos_legajo integer,
    asis_extension_busqueda integer,
    asis_nocturnas varchar(1),
    asis_nocturnas_desde integer,
    asis_nocturnas_hasta integer,
    asis_sabado_ingles_concepto integer,
    asis_sabado_ingles_inicio integer,
    asis_proceso_automatico varchar(1),
    asis_proceso_automatico_desde integer,
    asis_proceso_automatico_hasta integer,
    asis_proceso_automatico_frecuencia_tipo varchar,
    asis_proceso_automatico_frecuencia_cantidad integer
);

CREATE TABLE cfgcomunicacion (
    com_ftp varchar(1),
    com_ftp_server varchar(50),
    com_ftp_puerto integer,
    com_ftp_usuario varchar(50),
    com_ftp_clave varchar(50),
    com_comunicacion_en_ejecucion boolean,
    com_formato_salida varchar(1),
    com_inicio varchar,
    com_fin varchar,
    com_frecuencia_tipo integer,
    com_frecuencia_cantidad integer,
    com_automatico varchar(1),
    com_borrar varchar(1),
    com_actualizar_fecha_hora varchar(1),
    com_archivo_lectura varchar,
    com_formato_archivo_lectura varchar,
    com_minutos_duplicado integer,
    com_estacion integer
);

CREATE TABLE cfgaccesos (
    acc_timeout smallint,
    acc_reintentos smallint,
    acc_duplicadas boolean,
    acc_lotecomandos integer,
    acc_sincroauto boolean,
    acc_difmax smallint,
    acc_mail_act boolean,
    acc_mail_at_sincom boolean,
    acc_mail_at_fuehor boolean,
    acc_mail_at_ficerr boolean,
    acc_smtp_url varchar(255),
    acc_smtp_pto integer,
    acc_smtp_usu varchar(50),
    acc_smtp_psw varchar(50),
    acc_smtp_rte varchar(255),
    acc_smtp_des varchar(255),
    acc_et_sincom smallint,
    acc_et_fuehor smallint,
    acc_et_ficerr smallint,
    acc_debug boolean,
    acc_mail_visitado boolean,
    acc_imprimir_credencial_visita boolean,
    acc_perfilvisitas bigint,
    acc_smtp_ssl boolean
);

CREATE TABLE cfgsincropersonas (
    sincro_automatica varchar(1),
    desde integer,
    hasta integer,
    archivo varchar(255),
    ultimasincrofecha varchar(10),
    ultimasincrohora integer,
    ultimasincrotipo varchar(1),
    idestacion bigint,
    frecuenciatipo integer,
    frecuenciacantidad integer,
    defaultasistencia varchar(1),
    defaultaccesos varchar(1)
);

-- Users and audit

CREATE TABLE usuarios (
    usuario_id serial PRIMARY KEY,
    usuario_apellido varchar,
    usuario_nombre varchar,
    usuario_login varchar,
    usuario_clave varchar,
    permiso_registros varchar(1),
    permiso_usuarios varchar(1),
    permiso_comunicacion_cfg varchar(1),
    permiso_registradores varchar(1),
    permiso_asistencia_cfg varchar(1),
    permiso_horarios varchar(1),
    permiso_feriados varchar(1),
    permiso_justificaciones varchar(1),
    permiso_grupos varchar(1),
    permiso_personas varchar(1),
    permiso_categorias varchar(1),
    permiso_novedades varchar(1),
    permiso_mmd_fichadas varchar(1),
    permiso_mmd_horario varchar(1),
    permiso_mmd_justificaciones varchar(1),
    permiso_mmd_otros varchar(1),
    permiso_procesos varchar(1),
    permiso_mantenimiento varchar(1),
    permiso_estaciones varchar(1),
    permiso_download varchar(1),
    permiso_upload varchar(1),
    permiso_conceptos varchar(1),
    permiso_accesos_cfg varchar(1),
    permiso_accesos_horarios varchar(1),
    permiso_accesos_accesos varchar(1),
    permiso_accesos_perfiles varchar(1),
    permiso_accesos_notificaciones varchar(1),
    permiso_accesos_visitas varchar(1),
    permiso_sincro varchar(1),
    permiso_auditoria varchar(1),
    permiso_accesos_visitas_manual varchar(1),
    permiso_accesos_reportes varchar(1),
    permiso_personas_listado varchar(1),
    permiso_asistencia_reportes varchar(1),
    permiso_sistema_cfg varchar(1),
    permiso_accesos_operaciones varchar(1),
    permiso_envioreportes varchar(1)
);

CREATE TABLE auditoria (
    idauditoria serial PRIMARY KEY,
    aud_fecha timestamp,
    aud_idusuario integer,
    aud_funcion varchar(15),
    aud_operacion varchar(15),
    aud_antes text,
    aud_despues text
);

-- People and groups

CREATE TABLE agrupacion1 (
    idagrupacion1 serial PRIMARY KEY,
    agrup1_codigo varchar,
    agrup1_descripcion varchar
);

CREATE TABLE agrupacion2 (
    idagrupacion2 serial PRIMARY KEY,
    agrup2_codigo varchar,
    agrup2_descripcion varchar
);

CREATE TABLE agrupacion3 (
    idagrupacion3 serial PRIMARY KEY,
    agrup3_codigo varchar,
    agrup3_descripcion varchar
);

CREATE TABLE categorias (
    idcategoria serial PRIMARY KEY,
    cat_descripcion varchar,
    cat_ausencia varchar(1),
    cat_tarde varchar(1),
    cat_anticipada varchar(1),
    cat_psp varchar(1),
    cat_pausa varchar(1),
    cat_feriado varchar(1),
    cat_franco varchar(1),
    cat_pausa_horario varchar(1)
);

-- A person inserted without a leaving date or a type (the people import) is active and an
-- employee: the people lists select per_fecha_baja = '' and per_tipo_persona = 0.
CREATE TABLE personas (
    idpersona serial PRIMARY KEY,
    per_legajo varchar,
    per_apellido varchar,
    per_nombre varchar,
    per_nombre_corto varchar(50),
    per_numero double precision,
    per_tarjeta double precision,
    per_fecha_alta varchar(8),
    per_fecha_baja varchar(8) DEFAULT '',
    per_agrupacion1 integer,
    per_agrupacion2 integer,
    per_agrupacion3 integer,
    per_horario integer,
    per_categoria integer,
    per_inicio_rotacion varchar,
    per_extras varchar(1),
    per_sabado_ingles varchar(1),
    per_primera_ultima varchar(1),
    per_tipo integer,
    per_privilegio_reloj integer,
    per_clave_reloj varchar(15),
    per_idperfil integer,
    per_tipo_persona integer DEFAULT 0,
    per_destino integer,
    per_empresa_visita varchar(25),
    per_vencimiento1 varchar(30),
    per_vencimiento2 varchar(30),
    per_direccion varchar(40),
    per_telefono varchar(20),
    per_fechanacimiento varchar(8),
    per_horasfijas integer,
    per_mail varchar(80),
    per_pin_pendrive integer,
    per_tmpface text,
    per_lenface integer,
    per_tmpface_vl text,
    per_lenface_vl integer,
    per_tmpface_fc text,
    per_lenface_fc integer,
    per_cuil varchar(20)
);

CREATE TABLE huellas (
    idpersona integer,
    hue_dedo varchar(1),
    hue_tmp text,
    hue_tamano integer
);

CREATE TABLE huellasfpvl (
    idpersona bigint,
    hue_dedo varchar(1),
    hue_tmp varchar(4000)
);

CREATE TABLE huellasfc (
    idpersona bigint,
    hue_dedo varchar(1),
    hue_tmp varchar(4000)
);

-- Schedules, holidays, justifications, concepts

CREATE TABLE horarios (
    idhorario serial PRIMARY KEY,
    hor_codigo varchar(12),
    hor_descripcion varchar,
    hor_calculo varchar,
    hor_tipo varchar,
    hor_tole1 integer,
    hor_tole2 integer,
    hor_tols1 integer,
    hor_tols2 integer,
    hor_pausa_descontar varchar(1),
    hor_pausa_paga_extra varchar(1),
    hor_horasfijas integer
);

CREATE TABLE jornadas_partidas (
    idjornada serial PRIMARY KEY,
    jor_idhorario integer,
    jor_diasstr varchar,
    jor_diasnum integer,
    jor_e1 integer,
    jor_e2 integer,
    jor_s1 integer,
    jor_s2 integer,
    jor_exe integer,
    jor_exs integer,
    jor_ext1 integer,
    jor_ext2 integer,
    jor_ext3 integer
);

CREATE TABLE jornadas_corridas (
    idjornada serial PRIMARY KEY,
    jor_idhorario integer,
    jor_diasstr varchar,
    jor_diasnum integer,
    jor_e1 integer,
    jor_s1 integer,
    jor_exe integer,
    jor_exs integer,
    jor_ext1 integer,
    jor_ext2 integer,
    jor_ext3 integer,
    jor_pausa_e integer,
    jor_pausa_s integer,
    jor_pausa_tiempo integer
);

CREATE TABLE jornadas_flexibles (
    idjornada serial PRIMARY KEY,
    jor_idhorario integer,
    jor_diasstr varchar,
    jor_diasnum integer,
    jor_concepto1 integer,
    jor_concepto2 integer,
    jor_concepto3 integer,
    jor_cantidad1 integer,
    jor_cantidad2 integer,
    jor_cantidad3 integer,
    jor_entrada_tope integer,
    jor_cambio_dia integer,
    jor_entradaminima integer
);

CREATE TABLE feriados (
    idferiado serial PRIMARY KEY,
    fer_fecha varchar(10),
    fer_fechastr varchar(8),
    fer_descripcion varchar,
    fer_paganormales varchar(1),
    fer_pagaferiado varchar(1),
    fer_cruce_dia varchar(1)
);

CREATE TABLE justificaciones (
    idjustificacion serial PRIMARY KEY,
    jus_codigo varchar,
    jus_descripcion varchar,
    jus_exportacion_horas varchar(13),
    jus_exportacion_veces varchar(13),
    jus_pagahoras varchar(1),
    jus_premio integer
);

CREATE TABLE conceptos (
    idconcepto serial PRIMARY KEY,
    con_etiqueta varchar(20),
    con_tipo varchar(1),
    con_exportacion varchar(13),
    con_codigo varchar(6),
    con_ul integer,
    con_tolerancia integer,
    con_seleccionable varchar(1)
);

CREATE TABLE novedades (
    idnovedad serial PRIMARY KEY,
    nov_descripcion varchar,
    nov_desde varchar(10),
    nov_hasta varchar(10),
    nov_desdestr varchar(8),
    nov_hastastr varchar(8),
    nov_tipo varchar(1),
    nov_afecta varchar(1),
    nov_horario integer,
    nov_justificacion integer,
    nov_anormalidad integer,
    nov_fer_paga_normales varchar(1),
    nov_fer_paga_extras varchar(1),
    nov_fer_cruce_dia varchar(1),
    nov_dias varchar(14)
);

CREATE TABLE rel_novedad_persona (
    idnovedad integer,
    idpersona integer
);

-- Clocks, stations, clock records and commands

CREATE TABLE estaciones (
    idestacion serial PRIMARY KEY,
    est_descripcion varchar(25)
);

CREATE TABLE registradores (
    idreloj serial PRIMARY KEY,
    rel_descripcion varchar,
    rel_numero varchar,
    rel_modelo varchar,
    rel_tipo_comunicacion integer,
    rel_ip varchar(255),
    rel_tcp integer,
    rel_serie varchar,
    rel_velocidad integer,
    rel_archivo varchar,
    rel_clave varchar,
    rel_activo boolean,
    rel_borrar boolean default true,
    rel_estacion integer,
    rel_estado varchar(1),
    rel_eslector boolean,
    rel_controlasistencia boolean,
    rel_tipoacceso varchar(1),
    rel_tiempoapertura integer,
    rel_modotarjeta varchar(1),
    rel_numeroserie varchar(40)
);

CREATE TABLE rel_persona_registradores (
    idpersona integer,
    idreloj integer
);

CREATE TABLE fichadas (
    idfichada serial PRIMARY KEY,
    fichada_fecha varchar(8),
    fichada_hora integer,
    fichada_numero varchar,
    fichada_registrador varchar,
    fichada_evento varchar(3),
    fichada_estado varchar(1),
    fichada_idpersona integer,
    fichada_idresultado integer,
    fichada_visitado integer,
    fichada_idreloj integer
);
CREATE INDEX ffecha ON fichadas (fichada_fecha);

CREATE TABLE transacciones (
    fecha varchar(10),
    hora varchar(10),
    legajo bigint,
    idreloj integer,
    ides integer
);

CREATE TABLE comandos (
    idcomando serial PRIMARY KEY,
    cmd_idreloj integer,
    cmd_comando varchar(255),
    cmd_descripcion varchar(50)
);

CREATE TABLE alertastecnicos (
    alr_fecha varchar(8),
    alr_hora varchar(8),
    alr_idreloj integer,
    alr_descripcion varchar(50),
    alr_informacion varchar(100)
);
CREATE INDEX indfecha ON alertastecnicos (alr_fecha);
CREATE INDEX indhora ON alertastecnicos (alr_hora);
CREATE INDEX indreloj ON alertastecnicos (alr_idreloj);

-- Processing results

CREATE TABLE resultados (
    idresultado serial PRIMARY KEY,
    res_fecha varchar(8),
    res_idpersona integer,
    res_tipo_horario varchar,
    res_calculo varchar,
    res_tole1 integer,
    res_tole2 integer,
    res_tols1 integer,
    res_tols2 integer,
    res_pausa_descontar varchar(1),
    res_pausa_paga_extras varchar(1),
    res_e1 integer,
    res_e2 integer,
    res_s1 integer,
    res_s2 integer,
    res_exe integer,
    res_exs integer,
    res_paue integer,
    res_paus integer,
    res_paut integer,
    res_ext1 integer,
    res_ext2 integer,
    res_ext3 integer,
    res_anore1 varchar,
    res_anore2 varchar,
    res_anors1 varchar,
    res_anors2 varchar,
    res_cantidad1 integer,
    res_cantidad2 integer,
    res_cantidad3 integer,
    res_concepto1 integer,
    res_concepto2 integer,
    res_concepto3 integer,
    res_entrada_tope integer,
    res_feriadoextras varchar(1),
    res_feriadonormales varchar(1),
    res_autorizacion_extras varchar,
    res_idferiado integer,
    res_justificacion1 integer,
    res_justificacion2 integer,
    res_justificacion3 integer,
    res_justificacion4 integer,
    res_cambio_dia integer,
    res_idhorario integer,
    res_sabado_ingles varchar(1),
    res_primera_ultima varchar(1),
    res_feriado_cruce_dia varchar(1),
    res_feriado_manana varchar(1),
    res_horasfijas integer,
    res_entradaminima integer,
    res_observacion varchar
);
CREATE INDEX rfecha ON resultados (res_fecha);
CREATE INDEX ridpersona ON resultados (res_idpersona);

CREATE TABLE fichadasresultado (
    idresultado integer,
    fichada_res_fecha varchar(8),
    fichada_res_hora integer
);
CREATE INDEX frfecha ON fichadasresultado (fichada_res_fecha);

-- Access control

CREATE TABLE accesoshorarios (
    idhorario serial PRIMARY KEY,
    horacc_codigo varchar(1),
    horacc_descripcion varchar(30),
    horacc_desde integer,
    horacc_hasta integer,
    horacc_lunes boolean,
    horacc_martes boolean,
    horacc_miercoles boolean,
    horacc_jueves boolean,
    horacc_viernes boolean,
    horacc_sabado boolean,
    horacc_domingo boolean
);

CREATE TABLE accesosaccesos (
    idacceso serial PRIMARY KEY,
    acc_descripcion varchar(30),
    acc_codigo varchar(6)
);

CREATE TABLE rel_acceso_registradores (
    idacceso integer,
    idreloj integer
);

CREATE TABLE accesosperfiles (
    idperfil serial PRIMARY KEY,
    per_descripcion varchar(25)
);

CREATE TABLE accesosrelperfilregistradoreshorarios (
    idperfil integer,
    idreloj integer,
    idhorario1 integer,
    idhorario2 integer
);

CREATE TABLE accesosnotificaciones (
    idnotificacion serial PRIMARY KEY,
    not_activa boolean,
    not_mail boolean,
    not_codigo varchar(6),
    not_descripcion varchar(20),
    not_pantalla boolean,
    not_registrador integer,
    not_evento varchar(20),
    not_persona integer,
    not_rtte varchar(100),
    not_dtno varchar(100)
);

-- Report templates and scheduled report mailing (as fControlBD creates them on PostgreSQL)

CREATE SEQUENCE sec_plantillas;
CREATE TABLE reportesplantillas (
    idplantilla bigint NOT NULL DEFAULT nextval('sec_plantillas'),
    plantilla varchar(50),
    tiporeporte varchar(35),
    apellido varchar(20),
    nombre varchar(20),
    categoria varchar(20),
    agrupacion1 varchar(30),
    persona bigint,
    agrupacion2 varchar(30),
    agrupacion3 varchar(30),
    agrupadopor varchar(15),
    orden varchar(20),
    totalparcial varchar(1),
    faltajustificar varchar(1),
    expoarchivo varchar(1),
    expopantalla varchar(1),
    archivoexpo varchar(250),
    formatoexpo varchar(25),
    tipoexpo varchar(20),
    agruparexpo varchar(1),
    saltopagina varchar(1),
    hojaletter varchar(1),
    formatosimple varchar(1),
    formatoasispro varchar(1),
    tipopersona varchar(1),
    tipoevento varchar(20),
    visitado bigint,
    empresavisita varchar(50),
    registrador bigint,
    formatohoras varchar(15),
    fichainfnoc varchar(1),
    fichainfpausas varchar(1),
    reshoinfreducido varchar(1),
    reshoinfhelio varchar(1),
    justificacion bigint,
    anormalidad varchar(30),
    personasconfichadas varchar(1),
    personasconhorario varchar(1),
    CONSTRAINT plantilla_pk PRIMARY KEY (idplantilla)
);

CREATE SEQUENCE sec_envios;
CREATE TABLE reportesenvios (
    idenvio bigint NOT NULL DEFAULT nextval('sec_envios'),
    descripcion varchar(25),
    idplantilla bigint,
    mesanterior boolean,
    diaenvio integer,
    lunes boolean,
    martes boolean,
    miercoles boolean,
    jueves boolean,
    viernes boolean,
    sabado boolean,
    domingo boolean,
    diasdesde integer,
    diashasta integer,
    horaenvio integer,
    ultimoenvio varchar(8),
    mail varchar(30),
    CONSTRAINT envios_pk PRIMARY KEY (idenvio)
);

-- Report work tables that fControlBD checks on this connection too (the report code fills
-- them in reportes.mdb, see reportes.sql)

CREATE TABLE rptanorminf (
    fecha varchar(8),
    idpersona integer,
    legajo varchar(10),
    apynom varchar,
    agrupacion1 varchar(30),
    agrupacion2 varchar(30),
    agrupacion3 varchar(30),
    categoria varchar(25),
    fichadas varchar(100),
    fechadate timestamp,
    horario varchar(100),
    justificaciones varchar(100),
    anormalidades varchar(100)
);
CREATE INDEX fecha ON rptanorminf (fecha);
CREATE INDEX legajo ON rptanorminf (legajo);
CREATE INDEX apynom ON rptanorminf (apynom);

CREATE TABLE rptentsainf (
    fecha varchar(8),
    legajo varchar(10),
    apynom varchar,
    observaciones varchar(50),
    cuil varchar(20)
);

CREATE TABLE rptfichainf (
    fecha varchar(8),
    legajo varchar(10),
    apynom varchar,
    observaciones varchar(25),
    hnocferiado integer,
    hdescuento integer,
    hreales integer,
    cuil varchar(20)
);

CREATE TABLE rptreshoinf (
    legajo varchar(10),
    apynom varchar,
    hnocextras4 integer,
    hnocferiado integer,
    hdescuento integer,
    hreales integer
);

CREATE TABLE rptestadistica (
    concepto varchar(30),
    valor integer,
    porcentaje integer,
    justificacion varchar(1)
);

CREATE TABLE rpthsentfic (
    idpersona integer,
    legajo varchar(10),
    apynom varchar(50),
    agrupacion1 varchar(30),
    agrupacion2 varchar(30),
    agrupacion3 varchar(30),
    categoria varchar(25),
    fecha varchar(10),
    hora varchar(5),
    fechahora varchar(12),
    difant varchar(5),
    difpu varchar(5)
);
CREATE INDEX fechahora ON rpthsentfic (fechahora);

CREATE TABLE rptacceventos (
    idpersona integer,
    apynom varchar(40),
    agrupacion1 varchar(30),
    agrupacion2 varchar(30),
    agrupacion3 varchar(30),
    categoria varchar(25),
    fecha varchar(8),
    fechadate timestamp,
    evento varchar(25),
    observacion varchar(30),
    hora varchar(5),
    empresavisita varchar(25),
    visitado varchar(40),
    registrador varchar(30),
    idfichada varchar(15)
);

CREATE TABLE rptlsthorariosasistencia (
    id integer,
    codigo varchar(13),
    descripcion varchar(50),
    tipo varchar(12),
    calculo varchar(7),
    tole1 varchar(2),
    tols1 varchar(2),
    tole2 varchar(2),
    tols2 varchar(2),
    pausa_descontar varchar(2),
    idjornada integer,
    dias varchar(15),
    e1 varchar(5),
    s1 varchar(5),
    e2 varchar(5),
    s2 varchar(5),
    exe varchar(5),
    exs varchar(5),
    ext1 varchar(6),
    ext2 varchar(6),
    ext3 varchar(6),
    pausa_e varchar(5),
    pausa_s varchar(5),
    pausa_tiempo varchar(5),
    concepto1 varchar(6),
    cantidad1 varchar(5),
    concepto2 varchar(6),
    cantidad2 varchar(5),
    concepto3 varchar(6),
    cantidad3 varchar(5),
    entrada_tope varchar(5)
);

CREATE TABLE expossjj (
    idpersona integer,
    legajo varchar(10),
    apynom varchar(50),
    agrupacion1 varchar(30),
    agrupacion2 varchar(30),
    agrupacion3 varchar(30),
    categoria varchar(25),
    concepto_etiqueta varchar(30),
    concepto_codigo varchar(6),
    concepto_expo varchar(13),
    concepto_tipo varchar(1),
    concepto_valor integer,
    fecha varchar(8)
);

-- Rows a first start needs: the settings rows that are read with a single select and no
-- fallback (values as cAccesosCFG.Inicializar and fControlBD set them), the fixed concepts that
-- the processing code addresses by id and the program only edits, and one user without a
-- password (the login screen lets a user with an empty usuario_clave in and asks for one).

INSERT INTO cfggeneral (empresa, cuit, agrupacion1, agrupacion2, agrupacion3, diasdepuracion,
    depurarlogs, dirbdatt, sincronizaratt)
VALUES ('', '', 'AGRUPACION1', 'AGRUPACION2', 'AGRUPACION3', 30, false, '', false);

INSERT INTO cfgasistencia (asis_extras_maximo, asis_extras_minimo, asis_proceso_en_ejecucion,
    asis_archivo_ssjj, asis_nocturnas_discriminar, asis_leer_reloj_al_procesar,
    asis_cualquiereventozk, asis_horasfijas, asis_digitos_legajo)
VALUES (0, 0, 'N', '', 'N', 'N', false, -9999, 0);

INSERT INTO cfgcomunicacion (com_ftp, com_ftp_server, com_ftp_puerto, com_ftp_usuario,
    com_ftp_clave, com_comunicacion_en_ejecucion, com_formato_salida, com_estacion)
VALUES ('N', '', 0, '', '', false, 'C', -1);

INSERT INTO cfgaccesos (acc_timeout, acc_reintentos, acc_duplicadas, acc_lotecomandos,
    acc_sincroauto, acc_difmax, acc_mail_act, acc_mail_at_sincom, acc_mail_at_fuehor,
    acc_mail_at_ficerr, acc_smtp_url, acc_smtp_pto, acc_smtp_usu, acc_smtp_psw, acc_smtp_rte,
    acc_smtp_des, acc_et_sincom, acc_et_fuehor, acc_et_ficerr, acc_debug, acc_mail_visitado,
    acc_imprimir_credencial_visita, acc_perfilvisitas, acc_smtp_ssl)
VALUES (1, 3, false, 30, false, 2, false, false, false, false, '', 0, '', '', '', '',
    10, 60, 10, false, false, false, -1, true);

INSERT INTO cfgsincropersonas (sincro_automatica, desde, hasta, ultimasincrofecha, archivo,
    ultimasincrohora, ultimasincrotipo, idestacion, frecuenciatipo, frecuenciacantidad,
    defaultasistencia, defaultaccesos)
VALUES ('N', 360, 1360, '20100101', 'c:\cronos\cronosxxi\sincro\personas.txt', 360, 'M', 1, 1, 1,
    'N', 'N');

INSERT INTO conceptos (idconcepto, con_etiqueta, con_tipo, con_exportacion, con_codigo, con_ul,
    con_tolerancia, con_seleccionable) VALUES
    (1, 'Hs Normales', 'H', '', 'hNor', 1, 0, 'S'),
    (2, 'Hs Noct Normales', 'H', '', 'hNocN', 1, 0, 'N'),
    (3, 'Hs Extras 1', 'H', '', 'hExt1', 1, 0, 'S'),
    (4, 'Hs Extras 2', 'H', '', 'hExt2', 1, 0, 'S'),
    (5, 'Hs Extras 3', 'H', '', 'hExt3', 1, 0, 'S'),
    (6, 'Hs Ext Feriado', 'H', '', 'hEFer', 1, 0, 'N'),
    (7, 'Hs Noct Extras 1', 'H', '', 'hNocE1', 1, 0, 'N'),
    (8, 'Hs Noct Extras 2', 'H', '', 'hNocE2', 1, 0, 'N'),
    (9, 'Hs Noct Extras 3', 'H', '', 'hNocE3', 1, 0, 'N'),
    (10, 'Hs Pausa', 'H', '', 'hPau', 1, 0, 'N'),
    (11, 'Hs Exceso Pausa', 'H', '', 'hPauEx', 1, 0, 'N'),
    (12, 'Hs Tarde', 'H', '', 'hTar', 1, 0, 'N'),
    (13, 'Hs Anticipada', 'H', '', 'hAnt', 1, 0, 'N'),
    (14, 'Hs Ausencia', 'H', '', 'hAus', 1, 0, 'N'),
    (15, 'Hs Posibles', 'H', '', 'hPos', 1, 0, 'N'),
    (16, 'Hs Reales', 'H', '', 'hRea', 1, 0, 'N'),
    (17, 'Dias Ausencia', 'V', '', 'dAus', 1, 0, 'N'),
    (18, 'Veces Tarde', 'V', '', 'vTar', 1, 0, 'N'),
    (19, 'Veces Anticipada', 'V', '', 'vAnt', 1, 0, 'N'),
    (20, 'Dias Trabajados', 'V', '', 'dTra', 1, 0, 'N'),
    (22, 'Dias Feriado', 'V', '', 'dFer', 1, 0, 'N'),
    (23, 'Premio', 'V', '', 'cPre', 1, 0, 'N'),
    (24, 'Hs Nocturnas', 'H', '', 'hNoc', 1, 0, 'N'),
    (25, 'Hs Ext Feriado Noct', 'H', '', 'hEFerN', 30, 5, 'N');
ALTER SEQUENCE conceptos_idconcepto_seq RESTART WITH 26;

INSERT INTO usuarios (usuario_apellido, usuario_nombre, usuario_login, usuario_clave,
    permiso_registros, permiso_usuarios, permiso_comunicacion_cfg, permiso_registradores,
    permiso_asistencia_cfg, permiso_horarios, permiso_feriados, permiso_justificaciones,
    permiso_grupos, permiso_personas, permiso_categorias, permiso_novedades, permiso_mmd_fichadas,
    permiso_mmd_horario, permiso_mmd_justificaciones, permiso_mmd_otros, permiso_procesos,
    permiso_mantenimiento, permiso_estaciones, permiso_download, permiso_upload, permiso_conceptos,
    permiso_accesos_cfg, permiso_accesos_horarios, permiso_accesos_accesos, permiso_accesos_perfiles,
    permiso_accesos_notificaciones, permiso_accesos_visitas, permiso_sincro, permiso_auditoria,
    permiso_accesos_visitas_manual, permiso_accesos_reportes, permiso_personas_listado,
    permiso_asistencia_reportes, permiso_sistema_cfg, permiso_accesos_operaciones,
    permiso_envioreportes)
VALUES ('Administrador', 'Sistema', 'admin', '',
    '0', '0', '0', '0', '0', '0', '0', '0', '0', '0', '0', '0', '0', '0', '0', '0', '0', '0', '0',
    '0', '0', '0', '0', '0', '0', '0', '0', '0', '0', '0', '0', '0', '0', '0', '0', '0', '0');
