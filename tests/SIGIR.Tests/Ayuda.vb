''' <summary>
''' Helpers of the tests: start SIGIR the way it starts (config.cfn pointing at the SQL Server and
''' image server stand-ins that tests/run.sh starts) and log in.
''' </summary>
Module Ayuda
    Public ReadOnly CadenaSQL As String = "Data Source=127.0.0.1," & Environment.GetEnvironmentVariable("PUERTO_SQL") & ";Initial Catalog=SIGIR;User ID=sa;Password=x"
    Public ReadOnly URLImagenes As String = "http://127.0.0.1:" & Environment.GetEnvironmentVariable("PUERTO_IMAGENES")

    ' The default form instances of the program (one set per thread).
    Function Formas() As Global.SIGIR.My.MyProject.MyForms
        Return Global.SIGIR.My.MyProject.Forms
    End Function

    ' Ends the previous run, as closing the main form does, and starts the program as it starts:
    ' the main form's Load reads config.cfn and opens Login or Configuracion, and the message loop
    ' then runs what Load queued.
    Function Arrancar() As inicial
        Application.Exit()
        Application.DoEvents()
        Formas.inicial.Show()
        Application.DoEvents()
        Return Formas.inicial
    End Function

    ' Starts with config.cfn pointing at the stand-ins and, unless told not to, logs in as admin.
    Function Iniciar(Optional entrarComoAdmin As Boolean = True) As inicial
        IO.File.WriteAllText("config.cfn", New funciones().Encriptar(CadenaSQL & "@@@@" & URLImagenes))
        Arrancar()
        If entrarComoAdmin Then Assert.Empty(Entrar("admin", "admin"))
        Return Formas.inicial
    End Function

    ' Logs in through the Login form; returns the messages it showed.
    Function Entrar(usuario As String, clave As String) As List(Of String)
        Dim login = Formas.Login
        login.Show()
        login.InputUsuario.Text = usuario
        login.InputClave.Text = clave
        Return Mensajes(Sub() login.Inicio.PerformClick())
    End Function

    ' The values of one column of a grid, as text.
    Function Columna(grilla As DataGridView, indice As Integer) As List(Of String)
        Return grilla.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(indice).Value.ToString).ToList()
    End Function
End Module
