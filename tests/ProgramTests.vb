' Runs the real program, App.exe with App.exe.config, in its own AppDomain, as Mono's settings
' provider takes its files from the entry assembly; a handler on Application.Idle reads the open form.
Public Class ProgramTests

    ' A fresh user.config folder for each test, so that no earlier run decides its outcome.
    Public Sub New()
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))
    End Sub

    <Fact>
    Public Sub StartOpensForm1ShowingMySettings()
        Dim seen = RunProgram()
        Assert.Equal("Form1 showing My.Settings", seen(0))
    End Sub

    <Fact>
    Public Sub ChangeIsSavedOnCloseAndLinksKeepTheirDefaults()
        RunProgram()
        Dim seen = RunProgram()
        Assert.Equal("de", seen(1))
        Assert.Equal("https://www.DrataBex.com/pdf-to-text/?source=ui", seen(2))
        Assert.Equal("https://www.dratabex.com/de/order-ptt.htm?source=ui", seen(3))
    End Sub

    ' One run of the program; returns what its window showed.
    Private Shared Function RunProgram() As String()
        Dim folder = AppDomain.CurrentDomain.BaseDirectory
        Dim setup As New AppDomainSetup With {.ApplicationBase = folder, .ConfigurationFile = Path.Combine(folder, "App.exe.config")}
        Dim domain = AppDomain.CreateDomain("App", Nothing, setup)
        Try
            domain.DoCallBack(AddressOf WatchForm)
            domain.ExecuteAssembly(Path.Combine(folder, "App.exe"))
            Return CType(domain.GetData("seen"), String())
        Finally
            AppDomain.Unload(domain)
        End Try
    End Function

    Private Shared Sub WatchForm()
        AddHandler Application.Idle, AddressOf ReadAndClose
    End Sub

    Private Shared Sub ReadAndClose(sender As Object, e As EventArgs)
        RemoveHandler Application.Idle, AddressOf ReadAndClose
        Dim form = CType(Application.OpenForms(0), Form1)
        Dim settings = CType(form.PropertyGrid1.SelectedObject, My.MySettings)
        Dim shown = If(settings Is My.MySettings.Default, "Form1 showing My.Settings", "Form1")
        AppDomain.CurrentDomain.SetData("seen", {shown, settings.lang, settings.u_home, settings.u_order_de})
        settings.lang = "de"
        form.Close()
    End Sub
End Class
