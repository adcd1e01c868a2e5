' Holds the application's shared objects and the fixed codes and labels used across the program,
' and builds that shared state at startup. pInicializarAplicacion creates every shared object
' declared here, clears their change flags, and then fills oSistemaCFG and oComunicacionCFG from
' info.cfg in the program folder. If that file is missing, it first writes one with default lines.
' The file is read by position, not by key, so the order of lines written and read must stay the
' same. Until pInicializarAplicacion runs, every object field here is Nothing.
Imports System.IO
Imports r4nd_class




Partial Module General

    ''' <summary>
    ''' Receives the database, station, camera and photo folder settings read from info.cfg, plus
    ''' the CambioAgr and CambioCFG flags cleared at startup.
    ''' </summary>
    Public oSistemaCFG As sistemaCFG
    Public oAccesosCFG As cAccesosCFG
    Public oCNX As OleDb.OleDbConnection



    Public oComunicacionCFG As comunicacionCFG
    Public oAsistenciaCFG As cAsistenciaCFG
    Public oPersona As persona
    Public oRegistrador As cRegistrador
    ''' <summary>
    ''' Two separate cUsuario variables on one line. Each gets its own New instance in
    ''' pInicializarAplicacion, and oUsuarioLogueado is also given id -3 there.
    ''' </summary>
    Public oUsuarioLogueado, oUsuario As cUsuario
    Public oGrupo As cGrupo
    Public oJustificacion As cJustificacion
    Public oFeriado As cFeriado
    Public oCategoria As cCatergoria
    Public oNovedad As cNovedad
    Public oHorario As cHorario
    Public oJornada As cJornada
    ''' <summary>
    ''' Both of its lists, Fichadas and lConceptosExpo, are created empty at startup, so callers can
    ''' Add to them without checking for Nothing.
    ''' </summary>
    Public oResultadoMMD As cResultado


    Public oFiltro As cFiltroReporte
    ''' <summary>
    ''' Starts as an empty list after pInicializarAplicacion, not Nothing.
    ''' </summary>
    Public oConceptos As List(Of cConcepto)
    Public oEstacion As cEstacion
    Public sPRODUCTO As String
    Public oRockey As cLlaveProteccion
    Public oHorarioAccesos As cHorarioAccesos
    Public oAcceso As cAcceso
    Public oNotificacion As cNotificacion

    Public oPerfilAcceso As cPerfilAcceso
    Public operfilaccesodetalle As cPerfilAccesoDetalle
    Public bTimerMonitoreo As Boolean
    ''' <summary>
    ''' Unlike the other String fields, which start as Nothing, this one starts as an empty string.
    ''' </summary>
    Public sFechaDesdeNovedad As String = ""
    Public oCfgSincro As cSincronizacionPersonas
    Public oEnvioReporte As cEnvioReporte

    Public Const pTOPE As Integer = 500
    Public Const pOpcom As String = "Opcom XXI"
    Public Const pF22 As String = "F22 Net"
    Public Const pAsisXXI As String = "Asis XXI"
    Public Const pAsisWP As String = "Asis WP"
    Public Const pChekinXXI As String = "Chekin XXI"
    Public Const pAsisChekinXXI As String = "Asis / Chekin XXI"
    Public Const pF22ChekinXXI As String = "F22net / Chekin XXI"
    Public Const pAgenteCCZK As String = "Agente CCZK"
    Public Const pVisitasXXI As String = "Visitas XXI"
    ''' <summary>
    ''' Time-unit codes. The numbers do not follow unit size: hour is 0, minute 1, second 2, day 3.
    ''' </summary>
    Public Const tMIN As Integer = 1
    Public Const tHORA As Integer = 0
    Public Const tSEG As Integer = 2
    Public Const tDIA As Integer = 3
    ''' <summary>
    ''' Codes in this module are unique only within their own group. For example, "H" is used by
    ''' tHORAS, tCH, tPAUSA_HORARIO and frmRHPRO, and "T" by tTEO, tTOTAL and tTARDE, so a code
    ''' should be compared only against members of the same group.
    ''' </summary>
    Public Const tHORAS As String = "H"
    Public Const tVECES As String = "V"
    ''' <summary>
    ''' Screen modes: view 0, new 1, edit 2, and refresh 3 further down. msgNEW, msgEDIT and msgDEL
    ''' are the matching labels.
    ''' </summary>
    Public Const tVIEW As Integer = 0
    Public Const tNEW As Integer = 1
    Public Const tEDIT As Integer = 2
    Public Const msgNEW As String = "Alta"
    Public Const msgEDIT As String = "Edicion"
    Public Const msgDEL As String = "Baja"
    Public Const tREFRESH As Integer = 3
    ''' <summary>
    ''' Result codes: eOK is 0 and the others are distinct negative numbers, except eARCHIVO, which
    ''' is positive 12. A test for a negative result therefore does not include eARCHIVO.
    ''' </summary>
    Public Const eID As Integer = -1
    Public Const eApynom As Integer = -2
    Public Const eTarjeta As Integer = -3
    Public Const eIDEnroll As Integer = -4
    Public Const eNombreCorto As Integer = -5
    Public Const eDES As Integer = -6
    Public Const eIP As Integer = -7
    Public Const eLOGIN As Integer = -8
    Public Const eCODIGO As Integer = -9
    Public Const eLEGAJO As Integer = -10
    Public Const eDESCONOCIDO As Integer = -11
    Public Const eARCHIVO As Integer = 12
    Public Const eOK As Integer = 0
    Public Const strOK As String = "OK"
    ''' <summary>
    ''' Device model codes are single characters, "1" to "9" plus "A". Each has a display label in
    ''' the msg constant with the same suffix below, such as mBW "1" with msgBW.
    ''' </summary>
    Public Const mCHK2 As String = "4"
    Public Const mCHK3 As String = "5"
    Public Const mCHK4 As String = "6"
    Public Const mOPTUM As String = "3"
    Public Const mBW As String = "1"
    Public Const mTFT As String = "2"
    Public Const mIN01 As String = "9"
    Public Const mSBXPC As String = "7"
    Public Const mFPClock As String = "8"
    Public Const mFPVL As String = "A"
    Public Const msgOPTUM As String = "OPTUM"
    Public Const msgBW As String = "ZK - BW"
    Public Const msgTFT As String = "ZK - TFT"
    Public Const msgCHK2 As String = "Chekin II"
    Public Const msgCHK3 As String = "Chekin XXI"
    Public Const msgCHK4 As String = "Chekin w34"
    Public Const msgSBXPC As String = "Cronos FC"
    Public Const msgFPClock As String = "Cronos FP"
    Public Const msgIN01 As String = "ZK - IN01"
    Public Const msgFPVL As String = "Cronos VL"
    ''' <summary>
    ''' Connection types 0 to 2 with labels msgSERIE, msgETH and msgUSB. tPEN further down shares
    ''' the value 2 with tUSB.
    ''' </summary>
    Public Const tSERIE As Integer = 0
    Public Const tETH As Integer = 1
    Public Const tUSB As Integer = 2
    Public Const msgSERIE As String = "Serie"
    Public Const msgETH As String = "Ethernet"
    Public Const msgUSB As String = "USB"
    Public Const tPEN As Integer = 2
    Public Const pVIEW As Integer = 1
    Public Const pABM As Integer = 0
    Public Const tEMPRESA As String = "E"
    Public Const tPERSONA As String = "P"
    ''' <summary>per_tipo_persona: 0 employee, 1 permanent, 2 visitor.</summary>
    Public Enum ePersonaTipo
        Empleado = 0
        Permanente = 1
        Visita = 2
    End Enum
    Public Const msgCambioHorario As String = "Cambio de horario"
    Public Const msgJustificacion As String = "Justificacion"
    Public Const msgAutorizacion As String = "Autorizacion"
    Public Const msgFeriado As String = "Feriado"
    Public Const tJUS As String = "J"
    Public Const tCH As String = "H"
    Public Const tFER As String = "F"
    Public Const tAUT As String = "A"
    ''' <summary>
    ''' Schedule type codes "1" to "7". Each pairs with the label in the msg constant of the same
    ''' suffix, such as tFC with msgFC.
    ''' </summary>
    Public Const tFP As String = "1"
    Public Const tFC As String = "2"
    Public Const tFF As String = "3"
    Public Const tRP As String = "4"
    Public Const tRC As String = "5"
    Public Const tRF As String = "6"
    Public Const tSH As String = "7"
    Public Const msgFP As String = "F.Partido"
    Public Const msgFC As String = "F.Corrido"
    Public Const msgFF As String = "F.Flexible"
    Public Const msgRP As String = "R.Partido"
    Public Const msgRC As String = "R.Corrido"
    Public Const msgRF As String = "R.Flexible"
    Public Const msgSH As String = "Sin horario"
    Public Const tTEO As String = "T"
    Public Const tREAL As String = "R"
    Public Const tNO As String = "N"
    Public Const tSI As String = "S"
    Public Const tPARCIAL As String = "P"
    Public Const tTOTAL As String = "T"
    Public Const msgPARCIAL As String = "Parcial"
    Public Const msgTOTAL As String = "Total"
    Public Const msgTEO As String = "Teorica"
    Public Const msgREAL As String = "Real"
    Public Const msgNODES As String = "No descontar"
    ''' <summary>
    ''' Anomaly codes. Each msg constant in the following group holds exactly the same letter as its
    ''' t constant, so the label equals the code.
    ''' </summary>
    Public Const tAUSENTE As String = "A"
    Public Const tIMPAR As String = "I"
    Public Const tTARDE As String = "T"
    Public Const tANTICIPADO As String = "S"
    Public Const tFALTAREG As String = "R"
    Public Const tPSP As String = "P"
    Public Const tPAUSA_HORARIO As String = "H"
    Public Const tPAUSA_EXCESO As String = "E"
    Public Const msgAUSENTE As String = "A"
    Public Const msgIMPAR As String = "I"
    Public Const msgTARDE As String = "T"
    Public Const msgANTICIPADO As String = "S"
    Public Const msgFALTAREG As String = "R"
    Public Const msgPSP As String = "P"
    Public Const msgPAUSA_HORARIO As String = "H"
    Public Const smgPAUSA_EXCESO As String = "E"
    ''' <summary>
    ''' Concept ids. Taken together, this group uses each number from 1 to 25 exactly once, but not
    ''' in declaration order: nocturnal normals is 2, and the nocturnal total is 24.
    ''' </summary>
    Public Const cptoNormales As Integer = 1
    Public Const cptoExtrasId3 As Integer = 3
    Public Const cptoExtrasId4 As Integer = 4
    Public Const cptoExtrasId5 As Integer = 5
    Public Const cptoExtrasFeriado As Integer = 6
    Public Const cptoNocturnas As Integer = 24
    Public Const cptoNocturnasNormales As Integer = 2
    Public Const cptoNocturnasExtrasId3 As Integer = 7
    Public Const cptoNocturnasExtrasId4 As Integer = 8
    Public Const cptoNocturnasExtrasId5 As Integer = 9
    Public Const cptoPausa As Integer = 10
    Public Const cptoPausaExceso As Integer = 11
    Public Const cptoTarde As Integer = 12
    Public Const cptoAnticipada As Integer = 13
    Public Const cptoAusencia As Integer = 14
    Public Const cptoPosibles As Integer = 15
    Public Const cptoReales As Integer = 16
    Public Const cptoDAusencia As Integer = 17
    Public Const cptoVTarde As Integer = 18
    Public Const cptoVAnticipada As Integer = 19
    Public Const cptoDTrabajados As Integer = 20
    Public Const cptoDFeriadoNoTrabajado As Integer = 21
    Public Const cptoDFeriado As Integer = 22
    Public Const cptoPremio As Integer = 23
    Public Const cptoExtrasFeriadoNocturnas As Integer = 25
    ''' <summary>
    ''' Report titles and the export and output format names offered with them.
    ''' </summary>
    Public Const tENTSAINF As String = "Entradas y Salidas"
    Public Const tANORMINF As String = "Parte Diario"
    Public Const tRESHOINF As String = "Resumen de horas a liquidar"
    Public Const tFICHAINF As String = "Ficha Individual"
    Public Const tSSJJ As String = "Exportacion a SSJJ"
    Public Const tHSEF As String = "Horas entre fichadas"
    Public Const tEstJus As String = "Estadistica de Ausentismo"
    Public Const tPRESENTISMO As String = "Estadistica de presentismo"
    Public Const tASISPRO As String = "AsisPRO-10"
    Public Const tASISPRO9 As String = "AsisPRO-9"
    Public Const tASISXXI As String = "AsisXXI"
    Public Const tASISXXIFECHAS As String = "Sap Moto"
    Public Const tTANGO1 As String = "Tango Maro"
    Public Const tEXCEL As String = "EXCEL"
    Public Const tPDF As String = "PDF"
    Public Const tLORREMEX As String = "EXCEL Lorremex"
    ''' <summary>
    ''' Grouping choices, followed by sort-order choices, both stored as their display text.
    ''' </summary>
    Public Const tPERIODO As String = "Periodo"
    Public Const tFECHA As String = "Fecha"
    Public Const tFECHAES As String = "Fecha + E/S"
    Public Const tPER As String = "Persona"
    Public Const ordLEGAJO As String = "Legajo"
    Public Const ordFECHA As String = "Fecha"
    Public Const ordAPYNOM As String = "Apellido, nombre"
    Public Const ordVISITADO As String = "Visitado"
    Public Const ordEmpVISITA As String = "Empresa visita"
    Public Const ordREGISTRADOR As String = "Registrador"
    Public Const ordFICHADA As String = "idFichada"
    ''' <summary>
    ''' Import file format codes, one character each. Each pairs with the msg constant of the same
    ''' suffix, whose text names the format and, for most formats, shows the expected record layout.
    ''' </summary>
    Public Const frmCRONOS As String = "C"
    Public Const frmPEN As String = "P"
    Public Const frmPenTFC As String = "R"
    Public Const frmPenTFP As String = "F"
    Public Const frmREGIS8 As String = "8"
    Public Const frmREGIS10 As String = "A"
    Public Const frmADBIOTEK As String = "X"
    Public Const frmSAP As String = "S"
    Public Const frmSAP1 As String = "1"
    Public Const frmREIWIN As String = "N"
    Public Const frmZK2008 As String = "Z"
    Public Const frmSAP2 As String = "2"
    Public Const frmSOFTLAND As String = "T"
    Public Const frmRHPRO As String = "H"
    Public Const frmADESA As String = "D"
    Public Const frmPWA As String = "W"
    Public Const frmJPN As String = "J"
    Public Const frmNUC As String = "L"
    Public Const frmTMP2 As String = "M"
    Public Const frmCAS As String = "3"
    Public Const frmINCROZK As String = "I"
    Public Const frmREIWIN2 As String = "4"
    Public Const frmOpcom2 As String = "O"
    Public Const msgZK2008 As String = "ZK-2008"
    Public Const msgCRONOS As String = "CRONOS"
    Public Const msgPEN As String = "PEN-ZK"
    Public Const msgPenTFC As String = "PEN CRONOS FC"
    Public Const msgPenTFP As String = "PEN CRONOS FP"
    Public Const msgREIWIN As String = "REIWIN = tttttttt dd/mm/aaaa hh:mm e rrr"
    Public Const msgREGIS8 As String = "REGIS8 = tttttttt dd/mm/aaaa hh:mm rr ee"
    Public Const msgREGIS10 As String = "REGIS10 = tttttttttt dd/mm/aaaa hh:mm rr ee"
    Public Const msgSAP As String = "SAP LAN = NNNNNNNNnnnnnnnnAAAAmmDDhhmmAAAAmmDDhhmm00P eeRRR"
    Public Const msgSAP1 As String = "SAP CC = tttttttttt dd/mm/aaaa hh:mm rrrrr ee"
    Public Const msgADBIOTEK As String = "AdBioTek"
    Public Const msgSAP2 As String = "SAP DALBETEC = eeeRRRRddMMaaaaHHmmSSddMMaaaaHHmmSSttttttttLLLLLLLL"
    Public Const msgSOFTLAND As String = "SOFTLAND = e;nnnnn;aaaaMMdd;hhMM"
    Public Const msgRHPRO As String = "RH-PRO = aaaa/mm/dd,hh:mm,TTTTTT,rrrr"
    Public Const msgADESA As String = "ADESA = rr;ttttt;zzzzzzzz;dd/mm/aaaa;HH:mm;e"
    Public Const msgPWA As String = "PWA = tttttttt dd-mm-aaaa hh:mm E"
    Public Const msgJPN As String = "JPNorton = tttttttttt dd/mm/aaaa hh:mm E   rrr"
    Public Const msgNUC As String = "NUCLEUS = ttttt;dd/mm/aaaa;hh:mm;rrrrr;00"
    Public Const msgTMP2 As String = "TEMPUS-II = tttt <TAB> nombre <TAB> aaaa-MM-dd hh:mm:ss <TAB> r"
    Public Const msgCAS As String = "CAS  tttttttttttttttt,ddmmaaaa,hh:mm,E,rrr,cks(32)"
    Public Const msgREIWIN2 As String = "REIWI2 = rr dd/mm/aaaa hh:mm tttttttt e"
    Public Const msgINCROZK As String = "CRONOS con eventos 20, 21 y 99"
    Public Const msgOpcom2 As String = "Opcom 2000 2 dig añi = ttttt dd/mm/aa hh:mm rr ll"
    ''' <summary>
    ''' Filter states for the anomaly listing: missing justification, with anomaly, without anomaly,
    ''' and all.
    ''' </summary>
    Public Const estFALTAJUS As String = "F"
    Public Const estCONANOR As String = "C"
    Public Const estSINANOR As String = "S"
    Public Const estTODOS As String = "T"
    ''' <summary>
    ''' User roles 0 to 3, each with a label in the msg constant of the same role name.
    ''' </summary>
    Public Const tFICHADOR As Integer = 0
    Public Const tENROLADOR As Integer = 1
    Public Const tADMINISTRADOR As Integer = 2
    Public Const tSUPERVISOR As Integer = 3
    Public Const msgFichador As String = "Fichador"
    Public Const msgEnrolador As String = "Enrolador"
    Public Const msgAdministrador As String = "Administrador"
    Public Const msgSupervisor As String = "Supervisor"
    ''' <summary>
    ''' Alert outcome codes: OK 0, error 1, warning 2.
    ''' </summary>
    Public Const altOK As Integer = 0
    Public Const altERR As Integer = 1
    Public Const altADV As Integer = 2
    ''' <summary>
    ''' Event codes stored as numeric strings. tSaH and tSO both hold "21", so a lookup by value
    ''' alone cannot tell those two events apart.
    ''' </summary>
    Public Const tEZK As String = "0"
    Public Const tSZK As String = "1"
    Public Const tEPZK As String = "2"
    Public Const tSPZK As String = "3"
    Public Const tEFP As String = "4"
    Public Const tSEZK As String = "255"
    Public Const tEH As String = "11"
    Public Const tEI As String = "12"
    Public Const tSaH As String = "21"
    Public Const tSaI As String = "22"
    Public Const tPA As String = "13"
    Public Const tPF As String = "14"
    Public Const tPSU As String = "15"
    Public Const tRTE As String = "16"
    Public Const tASC As String = "30"
    Public Const tAFH As String = "31"
    Public Const tARE As String = "32"
    Public Const tABD As String = "33"
    Public Const tAFI As String = "34"
    Public Const tEM As String = "42"
    Public Const tSM As String = "43"
    Public Const tEO As String = "20"
    Public Const tSO As String = "21"
    Public Const tEPersonas As String = "100"
    Public Const tEAlertas As String = "101"
    Public Const msgEM As String = "E-Manual"
    Public Const msgSM As String = "S-Manual"
    Public Const msgEZK As String = "Entrada ZK"
    Public Const msgSZK As String = "Salida ZK"
    Public Const msgEPZK As String = "Sale pausa ZK"
    Public Const msgSPZK As String = "Entra pausa ZK"
    Public Const msgSEZK As String = "Sin evento ZK"
    Public Const msgEH As String = "E-Habilitada"
    Public Const msgEI As String = "E-Inhabilitada"
    Public Const msgSaH As String = "S-Habilitada"
    Public Const msgSaI As String = "S-Inhabilitada"
    Public Const msgPA As String = "P-Abierta"
    Public Const msgPSU As String = "P-Sin Uso"
    Public Const msgPF As String = "P-Forzada"
    Public Const msgASC As String = "AT-Sin Comunicacion"
    Public Const msgAFH As String = "AT-F.Hora"
    Public Const msgARE As String = "AT-Reg. Erroneos"
    Public Const msgEPersonas As String = "Eventos de Personas"
    Public Const msgEAlarmas As String = "Eventos de Alarmas"
    Public Const msgABD As String = "AT-Insercion BD"
    Public Const msgAFI As String = "AT-Fichada Invalida"
    Public Const msgEO As String = "E-Optum"
    Public Const msgSO As String = "S-Optum"
    Public Const msgRTE As String = "Apertura RTE"
    ''' <summary>
    ''' Person states: enabled, disabled, or governed by access rules, with the matching labels
    ''' below.
    ''' </summary>
    Public Const estHAB As String = "H"
    Public Const estINH As String = "I"
    Public Const estACC As String = "A"
    Public Const msgHAB As String = "Habilitado"
    Public Const msgINH As String = "Inhabilitado"
    Public Const msgACC As String = "Por accesos"
    ''' <summary>
    ''' Same values as the ePersonaTipo enum, plus ttodos (3), which has no enum member.
    ''' </summary>
    Public Const tEMPLEADO As Integer = 0
    Public Const tPERMANENTE As Integer = 1
    Public Const tVISITA As Integer = 2
    Public Const ttodos As Integer = 3
    Public Const msgEMPLEADO As String = "Empleado"
    Public Const msgPERMANENTE As String = "Permanente"
    Public Const msgVISITA As String = "Visita"
    ''' <summary>
    ''' Database engine names. The tipoBD line of info.cfg is stored as text, and its default
    ''' "Access" equals bdACC.
    ''' </summary>
    Public Const bdSQL As String = "SQL-Server"
    Public Const bdPG As String = "PostgreSQL"
    Public Const bdORACLE As String = "Oracle"
    Public Const bdFB As String = "Firebird"
    Public Const bdMySQL As String = "MySQL"
    Public Const bdACC As String = "Access"
    Public Const frmHORA As String = "HH:mm"
    Public Const frmDECIMAL As String = "Decimal"
    Public Const frmMINUTO As String = "Minutos"
    ''' <summary>
    ''' tMOL and tMANUAL share the letter "M", so they too are meaningful only within their own
    ''' group.
    ''' </summary>
    Public Const tPTA As String = "P"
    Public Const tMOL As String = "M"
    Public Const tAUTO As String = "A"
    Public Const tMANUAL As String = "M"
    Public Const msgAUTO As String = "Automatico"
    Public Const msgMANUAL As String = "Manual"
    Public Const idSINCRO As Integer = -9999
    Public Const modTAR5 As String = "5"
    Public Const modTAR10 As String = "0"

    ''' <summary>
    ''' Creates every shared object in a fixed order, sets the change flags to False, and runs the
    ''' two Inicializar calls. It then reads info.cfg line by line into the configuration objects,
    ''' creating the file with defaults first if it is absent. An I/O error or a malformed line is
    ''' not caught here; it reaches the caller after the reader is closed.
    ''' </summary>
    Public Sub pInicializarAplicacion()
        oSistemaCFG = New sistemaCFG
        ' Fresh configuration objects start with no pending changes, so the flags are cleared
        ' explicitly right after construction.
        oSistemaCFG.CambioAgr = False
        oSistemaCFG.CambioCFG = False
        oComunicacionCFG = New comunicacionCFG
        oComunicacionCFG.Cambio = False
        oAsistenciaCFG = New cAsistenciaCFG
        oAsistenciaCFG.Cambio = False
        oAccesosCFG = New cAccesosCFG
        oAccesosCFG.Cambio = False

        oPersona = New persona
        oRegistrador = New cRegistrador
        oUsuarioLogueado = New cUsuario
        oUsuario = New cUsuario
        oGrupo = New cGrupo
        oJustificacion = New cJustificacion
        oFeriado = New cFeriado
        oCategoria = New cCatergoria
        oNovedad = New cNovedad
        oHorario = New cHorario
        oJornada = New cJornada


        ' The result object's lists are created here because later code fills them directly.
        oResultadoMMD = New cResultado
        oResultadoMMD.Fichadas = New List(Of cFichada)
        oResultadoMMD.lConceptosExpo = New List(Of cConceptoExpo)
        oFiltro = New cFiltroReporte
        oConceptos = New List(Of cConcepto)
        oEstacion = New cEstacion
        oRockey = New cLlaveProteccion
        oHorarioAccesos = New cHorarioAccesos
        oAcceso = New cAcceso
        oNotificacion = New cNotificacion
        oPerfilAcceso = New cPerfilAcceso
        operfilaccesodetalle = New cPerfilAccesoDetalle
        oCfgSincro = New cSincronizacionPersonas
        oEnvioReporte = New cEnvioReporte

        ' Runs only after all objects above exist, since it operates on already-built instances.
        oAcceso.Inicializar()
        oPerfilAcceso.Inicializar()
        ' The logged-in user starts with id -3 instead of the type's default 0.
        oUsuarioLogueado.id = -3
        oCfgSincro.cambio = False
        'leer el archivo de configuracion
        Dim Ruta As String = My.Application.Info.DirectoryPath & "\info.cfg"

        ' The default file has 19 lines in exactly the order the reader below consumes them.
        ' Adding, removing or reordering a line here or below shifts every later value.
        If Not File.Exists(Ruta) Then
            ' Create a new file     
            Dim fc1 As New System.IO.StreamWriter(Ruta)

            ' Write to the file
            fc1.WriteLine("BaseDatos=" & My.Application.Info.DirectoryPath & "\BasesDatos\Access\CronosXXI.mdb")
            fc1.WriteLine("Estacion=Sin Estacion")
            ' Lines written with nothing after "=" are not empty lines. The reader therefore
            ' stores an empty string for them and never reaches its fallbacks: a freshly written
            ' file gives serverCC "", not the fallback value.
            fc1.WriteLine("serverCC=")
            fc1.WriteLine("motorCC=PostgreSQL")
            fc1.WriteLine("passCC=")
            fc1.WriteLine("userCC=")
            fc1.WriteLine("bdCC=")
            fc1.WriteLine("MantenimientoBD=S")
            fc1.WriteLine("Webcam=N")
            fc1.WriteLine("ServidorBD=")
            fc1.WriteLine("usuarioBD=")
            fc1.WriteLine("claveBD=")
            fc1.WriteLine("nombreBD=")
            fc1.WriteLine("tipoBD=Access")
            fc1.WriteLine("modoAgente=N")
            fc1.WriteLine("camaraScanner=")
            fc1.WriteLine("camaraFoto=")
            fc1.WriteLine("SalirApp=N")
            fc1.WriteLine("DirFotos=" & My.Application.Info.DirectoryPath & "\FOTOS")

            ' Closing flushes the writer before the same file is opened for reading below.
            fc1.Close()
        End If

        ' The reader is opened before the Try, so if opening fails there is nothing to close. Once
        ' open, the Finally block closes it however the parsing ends.
        Dim miFichero As New System.IO.StreamReader(Ruta)
        Try
        Dim linea, Dato() As String

        ' Past the end of the file ReadLine returns Nothing, and Nothing = "" is True in VB, so a
        ' short file gets the fallbacks for its missing lines. A non-empty line without "=" makes
        ' Dato(1) throw IndexOutOfRangeException. Except for passCC and claveBD, which keep all
        ' text after the first "=", only the text between the first and second "=" is kept.
        linea = miFichero.ReadLine
        ' Example: an empty first line becomes BaseDatos= followed by the application folder and
        ' \AsisXXI.mdb, and that path is stored as DirBaseDatos.
        If linea = "" Then linea = "BaseDatos=" & My.Application.Info.DirectoryPath & "\AsisXXI.mdb"
        ' Example: "Estacion=Sin Estacion" splits into "Estacion" and "Sin Estacion", and index 1
        ' is kept. The key in index 0 is never checked, so a line with the wrong key is accepted
        ' as long as it is in the right position.
        Dato = Split(linea, "=")
        oSistemaCFG.DirBaseDatos = Dato(1)

        linea = miFichero.ReadLine
        If linea = "" Then linea = "Estacion=Sin Estacion"
        Dato = Split(linea, "=")
        oSistemaCFG.Estacion = Dato(1)

        linea = miFichero.ReadLine
        If linea = "" Then linea = "serverCC=localhost"
        Dato = Split(linea, "=")
        oSistemaCFG.serverCC = Dato(1)

        linea = miFichero.ReadLine
        If linea = "" Then linea = "motorCC=PostgreSQL"
        Dato = Split(linea, "=")
        oSistemaCFG.motorCC = Dato(1)

        linea = miFichero.ReadLine
        If linea = "" Then linea = "passCC=masterkey"
        Dato = Split(linea, "=", 2)
        oSistemaCFG.passCC = Dato(1)

        linea = miFichero.ReadLine
        If linea = "" Then linea = "userCC=postgres"
        Dato = Split(linea, "=")
        oSistemaCFG.userCC = Dato(1)

        linea = miFichero.ReadLine
        If linea = "" Then linea = "bdCC=ralmedex"
        Dato = Split(linea, "=")
        oSistemaCFG.bdCC = Dato(1)

        linea = miFichero.ReadLine
        ' This fallback key is spelled differently from the written key MantenimientoBD. That has
        ' no effect, because only the value after "=" is used.
        If linea = "" Then linea = "MantimientoBD=S"
        Dato = Split(linea, "=")
        ' Only the value S turns the option on. Any other value, including an empty one, leaves it
        ' False. The Webcam, modoAgente and SalirApp lines below follow the same rule.
        If Dato(1) = "S" Then
            oSistemaCFG.CompactarBase = True
        Else
            oSistemaCFG.CompactarBase = False
        End If

        linea = miFichero.ReadLine
        If linea = "" Then linea = "Webcam=N"
        Dato = Split(linea, "=")
        If Dato(1) = "S" Then
            oSistemaCFG.WebCam = True
        Else
            oSistemaCFG.WebCam = False
        End If

        linea = miFichero.ReadLine
        ' The fallback has nothing after "=", so Dato(1) is an empty string and servidorBD ends up
        ' "".
        If linea = "" Then linea = "ServidorBD="
        Dato = Split(linea, "=")
        oSistemaCFG.servidorBD = Dato(1)

        linea = miFichero.ReadLine
        If linea = "" Then linea = "UsuarioBD="
        Dato = Split(linea, "=")
        oSistemaCFG.usuarioBD = Dato(1)

        linea = miFichero.ReadLine
        If linea = "" Then linea = "ClaveBD="
        Dato = Split(linea, "=", 2)
        oSistemaCFG.claveBD = Dato(1)

        linea = miFichero.ReadLine
        If linea = "" Then linea = "nombreBD="
        Dato = Split(linea, "=")
        oSistemaCFG.nombreBD = Dato(1)

        linea = miFichero.ReadLine
        If linea = "" Then linea = "tipoBD=Access"
        Dato = Split(linea, "=")
        oSistemaCFG.tipoBD = Dato(1)

        ' Unlike most lines, this value and the SalirApp value go to oComunicacionCFG rather than
        ' oSistemaCFG.
        linea = miFichero.ReadLine
        If linea = "" Then linea = "modoAgente=N"
        Dato = Split(linea, "=")
        If Dato(1) = "S" Then
            oComunicacionCFG.modoAgente = True
        Else
            oComunicacionCFG.modoAgente = False
        End If

        linea = miFichero.ReadLine
        If linea = "" Then linea = "camaraScanner="
        Dato = Split(linea, "=")
        oSistemaCFG.camaraScanner = Dato(1)

        linea = miFichero.ReadLine
        If linea = "" Then linea = "camaraFoto="
        Dato = Split(linea, "=")
        oSistemaCFG.camaraFoto = Dato(1)

        ' The SalirApp line sets CerrarAutomatico.
        linea = miFichero.ReadLine
        If linea = "" Then linea = "SalirApp=N"
        Dato = Split(linea, "=")
        If Dato(1) = "S" Then
            oComunicacionCFG.CerrarAutomatico = True
        Else
            oComunicacionCFG.CerrarAutomatico = False
        End If

        linea = miFichero.ReadLine
        ' The last line read. Any lines after it in the file are ignored.
        If linea = "" Then linea = "DirFotos=" & My.Application.Info.DirectoryPath & "\FOTOS"
        Dato = Split(linea, "=")
        oSistemaCFG.dirFotos = Dato(1)

        Finally
        ' Closes the reader on success and on failure. Because there is no Catch, an exception
        ' from a malformed line still reaches the caller, and the configuration fields read before
        ' that line keep their new values.
        miFichero.Close()
        End Try
    End Sub

End Module
