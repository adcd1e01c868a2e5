Imports System.Reflection
Imports System.Windows.Forms
Imports MigradorXXI

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' MigradorXXI's Form1 driven through its own buttons, as a user does (run under xvfb-run).
Public Class Form1Tests

    <Fact>
    Public Sub ProbarConexionInformaExitoOElMensajeDelProveedor()
        Dim base = Bases.NuevaBasePG("migrador_conexion")
        Using f As New Form1
            f.Show()
            ' The zero-byte file from NuevoMdb opens as a database, so Button1, which tests the
            ' origin, reports success.
            Poner(f, "txtBaseAccessOrigen", Bases.NuevoMdb())
            Assert.Equal("Conexion a la base de datos: Conexion exitosa con la base de datos origen.", Pulsar(f, "Button1"))
            Poner(f, "txtBaseAccessOrigen", "")
            ' An empty path reaches the provider, and its file-not-found message is shown under a
            ' different caption from the success message.
            Assert.StartsWith("Conexion con base de datos: Could not find file", Pulsar(f, "Button1"))
            ' Poner checks the radio button and ignores the "" given with it.
            Poner(f, "rbSQLOrigen", "")
            Assert.Contains("'SQLOLEDB' provider is not registered", Pulsar(f, "Button1"))
            Poner(f, "rbPGOrigen", "", "txtServerOrigen", "127.0.0.1", "txtBDorigen", base, "txtUsuarioOrigen", "asistencia", "txtClaveOrigen", "asistencia")
            Assert.Equal("Conexion a la base de datos: Conexion exitosa con la base de datos origen.", Pulsar(f, "Button1"))

            ' Before rbPGdestino is checked, Button2 goes through SQLOLEDB, which is not
            ' registered, so that error is shown.
            Assert.Contains("'SQLOLEDB' provider is not registered", Pulsar(f, "Button2"))
            Poner(f, "rbPGdestino", "", "txtServerDestino", "127.0.0.1", "txtBDdestino", base, "txtUsuarioDestino", "asistencia", "txtClaveDestino", "asistencia")
            Assert.Equal("Conexion a la base de datos: Conexion exitosa con la base de datos destino.", Pulsar(f, "Button2"))
            Poner(f, "txtClaveDestino", "otra")
            Assert.Contains("password authentication failed", Pulsar(f, "Button2"))
        End Using
    End Sub

    <Fact>
    Public Sub MigrarCopiaLasTablasDeAmbasBasesYListaCadaUna()
        Dim mdb = Bases.NuevoMdb()
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & mdb)
            c.Open()
            Using cmd = c.CreateCommand()
                ' The rows include a doubled quote and a null date, and the table names differ in
                ' case from the destination's; solo_origen has no destination table.
                cmd.CommandText = "create table Personas (idPersona integer, per_Nombre varchar(50), per_alta date);" &
                    "insert into Personas values (1, 'Ana', '2024-01-02'), (2, 'O''Hara', null), (3, 'Luis', '2023-12-31');" &
                    "create table fichadas (idfichada integer, fic_hora integer);" &
                    "insert into fichadas values (1, 480);" &
                    "create table solo_origen (x integer); insert into solo_origen values (1);"
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Dim base = Bases.NuevaBasePG("migrador_destino")
        ' per_baja and fic_nota have no source column, and fic_nota is not null, so every fichadas
        ' insert must fail.
        Bases.EjecutarPG(base, "create table personas (idpersona serial, per_nombre varchar(50), per_alta date, per_baja date);" &
                         "create table fichadas (idfichada integer, fic_hora integer, fic_nota varchar(10) not null)")

        Using f As New Form1
            f.Show()
            Poner(f, "txtBaseAccessOrigen", mdb, "rbPGdestino", "", "txtServerDestino", "127.0.0.1", "txtBDdestino", base, "txtUsuarioDestino", "asistencia", "txtClaveDestino", "asistencia")
            Assert.Equal("", Pulsar(f, "Button3"))
            Dim lineas = DirectCast(f.Controls.Find("lvSalida", True)(0), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToList()
            ' The table with no destination counterpart gets no line.
            Assert.Equal(2, lineas.Count)
            Assert.Equal("Personas: 3 registros copiados.", lineas(0))
            ' The first fichadas row already fails, so the count is 0 and the message names the
            ' column.
            Assert.StartsWith("fichadas: error despues de 0 registros:", lineas(1))
            Assert.Contains("fic_nota", lineas(1))
        End Using
        ' "-" stands for a null date, so the ids, the quote, the null and the dates are all
        ' checked in one string.
        Assert.Equal("1 Ana 2024-01-02, 2 O'Hara -, 3 Luis 2023-12-31",
                     Bases.EjecutarPG(base, "select string_agg(idpersona || ' ' || per_nombre || ' ' || coalesce(per_alta::text, '-'), ', ' order by idpersona) from personas"))
        ' With ids 1 to 3 copied, the next serial value must be 4, which shows the sequence was
        ' moved past the copied ids instead of starting at 1.
        Assert.Equal(4, Bases.EjecutarPG(base, "insert into personas (per_nombre) values ('Eva') returning idpersona"))
    End Sub

    ' Sets text boxes by name and value; a radio button is checked (its value is not used).
    Private Sub Poner(f As Form, ParamArray nombresYValores() As String)
        ' Find searches nested containers, and (0) throws when no control has that name; an odd
        ' count throws when the last name is a text box with no value.
        For i = 0 To nombresYValores.Length - 1 Step 2
            Dim control = f.Controls.Find(nombresYValores(i), True)(0)
            If TypeOf control Is RadioButton Then
                DirectCast(control, RadioButton).Checked = True
            Else
                control.Text = nombresYValores(i + 1)
            End If
        Next
    End Sub

    ' Clicks a button and closes the message box that it shows: returns the box's caption and
    ' text, or "" when none shows.
    Private Function Pulsar(f As Form, boton As String) As String
        Dim dialogo = ""
        ' The timer ticks on the UI thread: PerformClick runs the handler synchronously, the
        ' message box's modal loop keeps ticks coming, and closing the box lets PerformClick
        ' return.
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick,
            Sub()
                For Each otro As Form In Application.OpenForms
                    If otro IsNot f Then
                        ' The message box is read through its private msgbox_text field; where a
                        ' form lacks that field, GetField gives Nothing and GetValue throws.
                        Dim texto = otro.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(otro)
                        dialogo = otro.Text & ": " & CStr(texto)
                        otro.Close()
                        Exit For
                    End If
                Next
            End Sub
        reloj.Start()
        DirectCast(f.Controls.Find(boton, True)(0), Button).PerformClick()
        ' If several boxes show in turn, each tick overwrites dialogo, so only the last one's text
        ' is returned.
        reloj.Stop()
        Return dialogo
    End Function

End Class
