Imports System.Reflection

''' <summary>
''' Runs the tests in this process, so that the command line Form1.AutoLoad reads is this one's,
''' with no files on it, and not the runner's. Given files, it starts the program instead, with
''' those files on its command line, and prints what the window then holds (StartTest).
''' </summary>
Module Program

    Function Main(args As String()) As Integer
        Dim here As String = Assembly.GetExecutingAssembly().Location
        If args.Length = 0 Then
            Dim runner As String = Path.Combine(ExeFilePath, "xunit.console.exe")
            Return AppDomain.CurrentDomain.ExecuteAssembly(runner, {here, "-noshadow"})
        End If
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & ProxyPort)
        AddHandler Application.Idle, AddressOf ReportAndClose
        Return AppDomain.CurrentDomain.ExecuteAssembly(GetType(Form1).Assembly.Location)
    End Function

    Private Sub ReportAndClose(sender As Object, e As EventArgs)
        Dim form As Form1 = Application.OpenForms.OfType(Of Form1)().FirstOrDefault()
        If form Is Nothing Then Return
        RemoveHandler Application.Idle, AddressOf ReportAndClose
        Console.WriteLine(form.Text)
        Console.WriteLine(Player(form, 1).URL)
        Console.WriteLine(Player(form, 2).URL)
        Console.WriteLine(Text(form, "TextBoxFileName1") & "|" & Text(form, "TextBoxFileName2"))
        Console.WriteLine(Find(Of Button)(form, "ButtonSlowFwd02").Visible)
        form.Close()
    End Sub

End Module
