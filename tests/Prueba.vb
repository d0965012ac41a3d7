Imports System.Data
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Cada prueba corre en una carpeta de trabajo nueva, armada por preparar.sh como la arma start.sh,
''' con puertos libres para el correo y el FTP en su Config.ini. Los diálogos que el programa abre
''' (MessageBox, InputBox) se contestan con las respuestas encoladas y su texto queda en Mensajes.
''' </summary>
Public MustInherit Class Prueba
    Implements IDisposable

    ''' <summary>
    ''' The program's own Windows-style paths. Here they are used after the constructor moves the
    ''' current directory into Carpeta.
    ''' </summary>
    Protected Const Base As String = "C:\Encendido Mimerel\"
    Protected Const Programa As String = "C:\Encendido Mimerel\Encendido Mimerel\"
    Protected Const Catalogo As String = Programa & "Base\Articulos.mdb"
    Protected Const Usuario As String = Base & "cliente.dat"

    ''' <summary>
    ''' A GUID makes the folder unique to each test class instance. xUnit builds one instance per
    ''' test, so every test starts from a new copy.
    ''' </summary>
    Protected ReadOnly Carpeta As String = Path.Combine(Path.GetTempPath(), "mimerel-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly Mensajes As New List(Of String)
    Protected ReadOnly PuertoCorreo As Integer = PuertoLibre()
    Protected ReadOnly PuertoFtp As Integer = PuertoLibre()
    ''' <summary>
    ''' Answers are consumed in order by Contestar. _atendidos keeps a dialog from being answered
    ''' twice when the timer fires again before it closes.
    ''' </summary>
    Private ReadOnly _respuestas As New Queue(Of String)
    Private ReadOnly _atendidos As New HashSet(Of Form)
    Private ReadOnly _servidores As New List(Of Diagnostics.Process)
    ''' <summary>
    ''' A Windows Forms timer ticks on the window thread, including inside the message loop of a
    ''' modal dialog. That lets Contestar answer while the test code is blocked in the call that
    ''' opened the dialog.
    ''' </summary>
    Private ReadOnly _reloj As New Timer With {.Interval = 50}
    ''' <summary>
    ''' Saved so Dispose can restore the directory and PATH.
    ''' </summary>
    Private ReadOnly _anterior As String = Directory.GetCurrentDirectory()
    Private ReadOnly _path As String = Environment.GetEnvironmentVariable("PATH")

    Protected Sub New()
        ' Climbs parent directories from the test assembly's folder until it finds preparar.sh.
        Dim raiz As String = AppDomain.CurrentDomain.BaseDirectory
        While Not File.Exists(Path.Combine(raiz, "preparar.sh"))
            raiz = Path.GetDirectoryName(raiz.TrimEnd("/"c))
        End While
        ' The script is waited for before the test switches into the folder it builds.
        Diagnostics.Process.Start("bash", Path.Combine(raiz, "preparar.sh") & " " & Carpeta).WaitForExit()
        Directory.SetCurrentDirectory(Carpeta)
        ' El xdg-open del escritorio se reemplaza por uno que anota lo que recibe en abiertos.txt.
        Directory.CreateDirectory("visor")
        ' The replacement xdg-open appends its first argument to abiertos.txt. Putting visor first
        ' on PATH makes the "xdg-open" that Process.Start runs resolve to it.
        File.WriteAllText("visor/xdg-open", "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & Carpeta & "/abiertos.txt'" & vbLf)
        Diagnostics.Process.Start("chmod", "+x visor/xdg-open").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Carpeta & "/visor:" & _path)
        ' Replaces the default mail and FTP ports in Config.ini with the free ones, so the program
        ' connects to the servers this test starts.
        File.WriteAllText(Base & "Config.ini", File.ReadAllText(Base & "Config.ini").Replace("Port=2525", "Port=" & PuertoCorreo).Replace(":2121", ":" & PuertoFtp))
        ' The timer starts last, once the folder, PATH and Config.ini are ready.
        AddHandler _reloj.Tick, AddressOf Contestar
        _reloj.Start()
    End Sub

    Protected ReadOnly Property Principal As Encendido_Mimerel.frmPrincipal
        Get
            ' Reads the default instance, which is created on first access. Dispose sets it back
            ' to Nothing, so each test gets a new form.
            Return Encendido_Mimerel.My.MyProject.Forms.frmPrincipal
        End Get
    End Property

    ''' <summary>
    ''' Abre la ventana principal como lo hace el programa: su Load corre la inicialización.
    ''' </summary>
    Protected Sub Abrir()
        ' Show runs Load. DoEvents then processes pending messages before the test inspects the
        ' form.
        Principal.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Lo que el programa entregó a xdg-open para abrirlo.
    ''' </summary>
    Protected Function Abiertos() As String()
        ' Waits 300 ms because xdg-open runs unwaited. Without abiertos.txt the result is an empty
        ' array.
        Threading.Thread.Sleep(300)
        Return If(File.Exists("abiertos.txt"), File.ReadAllLines("abiertos.txt"), {})
    End Function

    Protected Sub Responder(ParamArray respuestas As String())
        For Each r As String In respuestas
            _respuestas.Enqueue(r)
        Next
    End Sub

    ''' <summary>
    ''' Levanta un evento como lo hace el control, por su método On... protegido.
    ''' </summary>
    Protected Shared Sub Disparar(ByVal control As Control, ByVal metodo As String, ByVal args As EventArgs)
        ' The method is found by its exact parameter type. For example, KeyEventArgs selects
        ' OnKeyUp(KeyEventArgs) and EventArgs.Empty selects OnClick(EventArgs). DoEvents
        ' afterwards runs any work the handler posted.
        control.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(control, {args})
        Application.DoEvents()
    End Sub

    Protected Shared Sub Enter(ByVal control As Control)
        ' Enter is a keypress of character 13, the carriage return the program's handlers react
        ' to.
        Disparar(control, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    Protected Shared Function Columna(ByVal grilla As DataGridView, ByVal indice As Integer) As List(Of String)
        ' Includes every grid row. Convert.ToString turns Nothing and DBNull cells into empty
        ' strings.
        Return grilla.Rows.Cast(Of DataGridViewRow)().Select(Function(f) Convert.ToString(f.Cells(indice).Value)).ToList()
    End Function

    Protected Shared Sub Seleccionar(ByVal grilla As DataGridView, ByVal fila As Integer)
        ' Making a column-1 cell current moves the grid's current row to fila.
        grilla.CurrentCell = grilla(1, fila)
    End Sub

    Protected Shared Function Consultar(ByVal archivo As String, ByVal sql As String) As DataTable
        ' The user file is SQLite, opened by its absolute path. A statement that returns no rows,
        ' such as an INSERT, yields an empty table.
        Using cnx As New SqliteConnection("Data Source=" & Path.GetFullPath(archivo))
            cnx.Open()
            Dim tabla As New DataTable
            Using cmd As New SqliteCommand(sql, cnx)
                tabla.Load(cmd.ExecuteReader())
            End Using
            Return tabla
        End Using
    End Function

    Protected Sub IniciarCorreo()
        ' The Mailbox handler stores messages in the Maildir folder correo, which the tests read
        ' from correo/new.
        Iniciar("-m aiosmtpd -n -l 127.0.0.1:" & PuertoCorreo & " -c aiosmtpd.handlers.Mailbox correo", PuertoCorreo)
    End Sub

    Protected Sub IniciarFtp()
        ' The FTP server serves the work folder's ftp directory on the free port.
        Iniciar("-m pyftpdlib -i 127.0.0.1 -p " & PuertoFtp & " -d ftp -u mimerel -P mimerel", PuertoFtp)
    End Sub

    Private Sub Iniciar(ByVal argumentos As String, ByVal puerto As Integer)
        ' The process is kept so Dispose can kill it. The method then polls until the port accepts
        ' a connection, up to 100 × 100 ms = 10 s, and returns silently if it never does.
        _servidores.Add(Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("/usr/bin/python3", argumentos) With {.UseShellExecute = False}))
        For intento As Integer = 1 To 100
            Try
                Using cliente As New TcpClient("127.0.0.1", puerto)
                    Return
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    Private Shared Function PuertoLibre() As Integer
        ' Port 0 lets the system choose a free port. The listener is stopped at once to release
        ' it, so another process could take it before the server binds.
        Dim escucha As New TcpListener(IPAddress.Loopback, 0)
        escucha.Start()
        Dim puerto As Integer = CType(escucha.LocalEndpoint, IPEndPoint).Port
        escucha.Stop()
        Return puerto
    End Function

    Private Sub Contestar(ByVal sender As Object, ByVal e As EventArgs)
        ' Only modal forms not answered yet are handled. ToList copies the list, because clicking
        ' a button closes the form and changes OpenForms.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso Not _atendidos.Contains(x)).ToList()
            ' Only a plain Form or a MessageBoxForm is answered; the program's own modal forms are
            ' left alone.
            If f.GetType() IsNot GetType(Form) AndAlso f.GetType().Name <> "MessageBoxForm" Then Continue For
            _atendidos.Add(f)
            ' The message text is read from the private msgbox_text field. A form without that
            ' field records no message but still receives an answer.
            Dim texto As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If texto IsNot Nothing Then Mensajes.Add(CStr(texto.GetValue(f)))
            ' With the queue empty, the answer is "OK".
            Dim respuesta As String = If(_respuestas.Count > 0, _respuestas.Dequeue(), "OK")
            ' A form with a text box is treated as an input dialog: the answer is typed in and the
            ' AcceptButton clicked.
            Dim entrada As TextBox = f.Controls.OfType(Of TextBox)().FirstOrDefault()
            If entrada IsNot Nothing Then
                entrada.Text = respuesta
                CType(f.AcceptButton, Button).PerformClick()
            Else
                Dim botones = f.Controls.OfType(Of Button)()
                ' "Sí" maps to the Yes caption, and the & mnemonic markers are removed before
                ' comparing. Without a matching caption, the first button is clicked.
                Dim nombre As String = If(respuesta = "Sí", "Yes", respuesta)
                Dim boton As Button = If(botones.FirstOrDefault(Function(b) b.Text.Replace("&", "") = nombre), botones.First())
                boton.PerformClick()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer stops first, so it cannot reach forms that are being disposed.
        _reloj.Stop()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        With Encendido_Mimerel.My.MyProject.Forms
            .frmPrincipal = Nothing
            .frmDatosUsuario = Nothing
            .frmConfFamilia = Nothing
            .frmImagen = Nothing
        End With
        ' The program's shared connections are closed so the folder's database files can be
        ' deleted.
        Encendido_Mimerel.Modulo.cnn.Close()
        Encendido_Mimerel.Modulo.cnnU.Close()
        For Each servidor As Diagnostics.Process In _servidores
            ' Each server is killed and waited for before the folder is removed.
            servidor.Kill()
            servidor.WaitForExit()
        Next
        Directory.SetCurrentDirectory(_anterior)
        Environment.SetEnvironmentVariable("PATH", _path)
        ' Un xdg-open que no se espera puede escribir todavía en la carpeta.
        For intento As Integer = 1 To 20
            Try
                ' Deletion is retried up to 20 × 100 ms.
                Directory.Delete(Carpeta, True)
                Exit For
            Catch ex As IOException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub
End Class
