Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports WindowsApplication1

''' <summary>
''' Databases of the tests' own, loaded from the program's db/schema.sql, and the program's
''' connection (General.oCNX, the OLE DB replacement compiled into the program) pointed at one.
''' </summary>
Public Module Bases

    Public ReadOnly Carpeta As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>
    ''' Drops and creates the database, then loads schema.sql into it. The earlier tests' windows
    ''' (with their timers, such as the main window's licence timer) and idle pooled connections
    ''' are closed first, and what they left behind is finalized then rather than later, while this
    ''' test draws, so each test starts alone and a whole run stays within the server's connections.
    ''' </summary>
    Public Function NuevaBase(nombre As String) As String
        For Each ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
            ventana.Dispose()
        Next
        WindowsApplication1.My.MyProject.Forms.frmPrincipal = Nothing
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Npgsql.NpgsqlConnection.ClearAllPools()
        Using c As New Npgsql.NpgsqlConnection("Host=127.0.0.1;Database=asistencia;Username=asistencia;Password=asistencia")
            c.Open()
            For Each orden As String In {"drop database if exists " & nombre & " with (force)", "create database " & nombre}
                Using cmd As New Npgsql.NpgsqlCommand(orden, c)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        Ejecutar(nombre, File.ReadAllText(Path.Combine(Carpeta, "..", "..", "..", "..", "..", "db", "schema.sql")))
        Return nombre
    End Function

    ''' <summary>Runs SQL on the database and gives back the first value of its first row.</summary>
    Public Function Ejecutar(base As String, sql As String) As Object
        Using c As New Npgsql.NpgsqlConnection("Host=127.0.0.1;Username=asistencia;Password=asistencia;Database=" & base)
            c.Open()
            Using cmd As New Npgsql.NpgsqlCommand(sql, c)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Sets the program's database settings to the base and opens General.oCNX with the
    ''' connection string that frmPrincipal builds for PostgreSQL.
    ''' </summary>
    Public Sub Conectar(base As String)
        If General.oSistemaCFG Is Nothing Then General.oSistemaCFG = New sistemaCFG
        With General.oSistemaCFG
            .tipoBD = "PostgreSQL"
            .servidorBD = "127.0.0.1"
            .nombreBD = base
            .usuarioBD = "asistencia"
            .claveBD = "asistencia"
        End With
        If General.oCNX IsNot Nothing Then General.oCNX.Close()
        General.oCNX = Activator.CreateInstance(GetType(General).GetField("oCNX").FieldType,
            "Provider=PostgreSQL OLE DB Provider;Data Source=127.0.0.1;location=" & base & ";User ID=asistencia;password=asistencia;")
        General.oCNX.Open()
    End Sub

    ''' <summary>
    ''' The program's state after its start (the regional settings that it sets, the settings read
    ''' from the base) and the login of the seeded user, on the base.
    ''' </summary>
    Public Sub Ingresar(base As String)
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-AR")
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.LongTimePattern = "HH:mm:ss"
        General.pInicializarAplicacion()
        Conectar(base)
        Using principal As New frmPrincipal
            principal.pLeerCFG(General.oCNX, True, True, True, True, True, False)
        End Using
        General.oUsuarioLogueado = General.fBuscarDatosUsuario(General.oCNX, -1, "admin")
    End Sub

    ''' <summary>The rows of a select on the program's reportes.mdb, each with its values joined by "|".</summary>
    Public Function FilasReportes(sql As String) As List(Of String)
        Dim tipo As Type = GetType(General).GetField("oCNX").FieldType
        Dim cnx As Object = Activator.CreateInstance(tipo, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(Carpeta, "reportes.mdb"))
        Dim tabla As New DataTable
        Activator.CreateInstance(tipo.Assembly.GetType("System.Data.OleDb.OleDbDataAdapter"), sql, cnx).Fill(tabla)
        Return tabla.Rows.Cast(Of DataRow).Select(Function(fila) String.Join("|", fila.ItemArray)).ToList()
    End Function
    ''' <summary>
    ''' Runs the action (a click, a call) and answers each message box that it shows with the
    ''' given button. Gives back "caption: text" of each box, in order.
    ''' </summary>
    Public Function Dialogos(accion As Action, Optional respuesta As DialogResult = DialogResult.OK) As List(Of String)
        Dim vistos As New List(Of String)
        Dim abiertos As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick,
            Sub()
                For Each otro As Form In Application.OpenForms
                    Dim texto = otro.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If texto IsNot Nothing AndAlso Not abiertos.Contains(otro) Then
                        vistos.Add(otro.Text & ": " & CStr(texto.GetValue(otro)))
                        abiertos.Add(otro)
                        otro.DialogResult = respuesta
                        otro.Close()
                        Exit For
                    End If
                Next
            End Sub
        reloj.Start()
        Try
            accion()
        Finally
            reloj.Stop()
            reloj.Dispose()
        End Try
        Return vistos
    End Function

End Module
