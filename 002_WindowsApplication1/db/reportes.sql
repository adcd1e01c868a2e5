-- reportes.mdb, the report work file that the report code fills through the Jet provider
-- (an SQLite file here; the build makes it beside the program with sqlite3). Each table is
-- emptied and refilled by its report; cfggeneral keeps the grouping names the reports show.
-- rptEstadisticaDetallada is not here: its report drops and creates it on every run.

CREATE TABLE cfggeneral (
    agrupacion1 TEXT,
    agrupacion2 TEXT,
    agrupacion3 TEXT
);
INSERT INTO cfggeneral (agrupacion1, agrupacion2, agrupacion3) VALUES ('', '', '');

CREATE TABLE rptanorminf (
    fecha TEXT,
    idpersona INTEGER,
    legajo TEXT,
    apynom TEXT,
    agrupacion1 TEXT,
    agrupacion2 TEXT,
    agrupacion3 TEXT,
    categoria TEXT,
    fichadas TEXT,
    fechadate TEXT,
    horario TEXT,
    justificaciones TEXT,
    anormalidades TEXT
);

CREATE TABLE rptentsainf (
    idpersona INTEGER,
    legajo TEXT,
    apynom TEXT,
    cuil TEXT,
    agrupacion1 TEXT,
    agrupacion2 TEXT,
    agrupacion3 TEXT,
    categoria TEXT,
    fecha TEXT,
    fechadate TEXT,
    semana TEXT,
    horario TEXT,
    fichadas TEXT,
    anormalidades TEXT,
    observaciones TEXT,
    idjustificacion INTEGER,
    dtrabajados INTEGER,
    dausente INTEGER,
    hposibles INTEGER,
    hreales INTEGER,
    hnormales INTEGER,
    hnocturnas INTEGER,
    hnocnormales INTEGER,
    hextras3 INTEGER,
    hextras4 INTEGER,
    hextras5 INTEGER,
    hnocextras3 INTEGER,
    hnocextras4 INTEGER,
    hnocextras5 INTEGER,
    hferiado INTEGER,
    hnocferiado INTEGER,
    hpausa INTEGER,
    htarde INTEGER,
    hanticipado INTEGER,
    hausente INTEGER,
    hdescuento INTEGER
);

CREATE TABLE rptfichainf (
    idpersona INTEGER,
    legajo TEXT,
    apynom TEXT,
    cuil TEXT,
    agrupacion1 TEXT,
    agrupacion2 TEXT,
    agrupacion3 TEXT,
    categoria TEXT,
    fecha TEXT,
    fechadate TEXT,
    semana TEXT,
    horario TEXT,
    fichadas TEXT,
    anormalidades TEXT,
    observaciones TEXT,
    idjustificacion INTEGER,
    dtrabajados INTEGER,
    dausente INTEGER,
    hposibles INTEGER,
    hreales INTEGER,
    hnormales INTEGER,
    hnocturnas INTEGER,
    hnocnormales INTEGER,
    hextras3 INTEGER,
    hextras4 INTEGER,
    hextras5 INTEGER,
    hnocextras3 INTEGER,
    hnocextras4 INTEGER,
    hnocextras5 INTEGER,
    hferiado INTEGER,
    hnocferiado INTEGER,
    hpausa INTEGER,
    htarde INTEGER,
    hanticipado INTEGER,
    hausente INTEGER,
    hdescuento INTEGER
);

CREATE TABLE rptreshoinf (
    idpersona INTEGER,
    legajo TEXT,
    apynom TEXT,
    cuil TEXT,
    agrupacion1 TEXT,
    agrupacion2 TEXT,
    agrupacion3 TEXT,
    categoria TEXT,
    grupo TEXT,
    dtrabajados INTEGER,
    dausente INTEGER,
    hposibles INTEGER,
    hreales INTEGER,
    hnormales INTEGER,
    hnocturnas INTEGER,
    hnocnormales INTEGER,
    hextras3 INTEGER,
    hextras4 INTEGER,
    hextras5 INTEGER,
    hnocextras3 INTEGER,
    hnocextras4 INTEGER,
    hnocextras5 INTEGER,
    hferiado INTEGER,
    hnocferiado INTEGER,
    hpausa INTEGER,
    htarde INTEGER,
    hanticipado INTEGER,
    hausente INTEGER,
    hdescuento INTEGER
);

CREATE TABLE rptestadistica (
    concepto TEXT,
    valor INTEGER,
    porcentaje INTEGER,
    justificacion TEXT
);

CREATE TABLE rpthsentfic (
    idpersona INTEGER,
    legajo TEXT,
    apynom TEXT,
    cuil TEXT,
    agrupacion1 TEXT,
    agrupacion2 TEXT,
    agrupacion3 TEXT,
    categoria TEXT,
    fecha TEXT,
    hora TEXT,
    fechahora TEXT,
    difant TEXT,
    difpu TEXT
);

CREATE TABLE rptacceventos (
    idpersona INTEGER,
    apynom TEXT,
    agrupacion1 TEXT,
    agrupacion2 TEXT,
    agrupacion3 TEXT,
    categoria TEXT,
    fecha TEXT,
    fechadate TEXT,
    evento TEXT,
    observacion TEXT,
    hora TEXT,
    empresavisita TEXT,
    visitado TEXT,
    registrador TEXT,
    idfichada TEXT
);

CREATE TABLE rptlsthorariosasistencia (
    id INTEGER,
    codigo TEXT,
    descripcion TEXT,
    tipo TEXT,
    calculo TEXT,
    tole1 TEXT,
    tols1 TEXT,
    tole2 TEXT,
    tols2 TEXT,
    pausa_descontar TEXT,
    idjornada INTEGER,
    dias TEXT,
    e1 TEXT,
    s1 TEXT,
    e2 TEXT,
    s2 TEXT,
    exe TEXT,
    exs TEXT,
    ext1 TEXT,
    ext2 TEXT,
    ext3 TEXT,
    pausa_e TEXT,
    pausa_s TEXT,
    pausa_tiempo TEXT,
    concepto1 TEXT,
    cantidad1 TEXT,
    concepto2 TEXT,
    cantidad2 TEXT,
    concepto3 TEXT,
    cantidad3 TEXT,
    entrada_tope TEXT
);

CREATE TABLE expossjj (
    idpersona INTEGER,
    legajo TEXT,
    apynom TEXT,
    agrupacion1 TEXT,
    agrupacion2 TEXT,
    agrupacion3 TEXT,
    categoria TEXT,
    concepto_etiqueta TEXT,
    concepto_codigo TEXT,
    concepto_expo TEXT,
    concepto_tipo TEXT,
    concepto_valor INTEGER,
    fecha TEXT
);
