Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports AxWMPLib

' One window at a time: the forms share the display and the files beside the program.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 as a user does: its controls by name, its message loop, files dropped on it.
''' </summary>
Module Ui

    ''' <summary>The file names Form1 reads and writes, built as it builds them.</summary>
    Public ReadOnly ExeFilePath As String = Path.GetDirectoryName(GetType(Form1).Assembly.Location)
    Public ReadOnly ConfigXml As String = ExeFilePath & "\Config.xml"

    ''' <summary>
    ''' A port free on loopback when the run starts. Mono reads http_proxy once, so every banner
    ''' request of the run goes there: to the banner server stand-in while a test runs it, and
    ''' nowhere otherwise.
    ''' </summary>
    Public ReadOnly ProxyPort As Integer = FreeLoopbackPort()

    Private Function FreeLoopbackPort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Return port
    End Function

    Function NewForm() As Form1
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & ProxyPort)
        Dim form As New Form1()
        form.Show()
        Pump(50)
        Return form
    End Function

    Function Find(Of T As Control)(form As Form, name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Function Text(form As Form, name As String) As String
        Return Find(Of Control)(form, name).Text
    End Function

    Sub Click(form As Form, name As String)
        Find(Of Button)(form, name).PerformClick()
    End Sub

    Sub Type(form As Form, name As String, value As String)
        Find(Of TextBox)(form, name).Text = value
    End Sub

    Function Player(form As Form, side As Integer) As AxWindowsMediaPlayer
        Return Find(Of AxWindowsMediaPlayer)(form, "AxWindowsMediaPlayer" & side)
    End Function

    ''' <summary>Seeks as the player's own seek bar does.</summary>
    Sub Seek(form As Form, side As Integer, seconds As Double)
        Player(form, side).Ctlcontrols.currentPosition = seconds
    End Sub

    Function Position(form As Form, side As Integer) As Double
        Return Player(form, side).Ctlcontrols.currentPosition
    End Function

    ''' <summary>Drops a file from a file manager on the control.</summary>
    Sub Drop(form As Form, name As String, file As String)
        Dim data As New DataObject(DataFormats.FileDrop, New String() {file})
        Dim onDragDrop As MethodInfo = GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance)
        onDragDrop.Invoke(Find(Of Control)(form, name), {New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
    End Sub

    ''' <summary>Answers the next file dialog: picks the file, or cancels when it is Nothing.</summary>
    Sub AnswerFileDialog(file As String)
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.AcceptButton IsNot Nothing)
                If dialog Is Nothing Then Return
                timer.Dispose()
                If file Is Nothing Then
                    dialog.CancelButton.PerformClick()
                Else
                    AllControls(dialog).OfType(Of ComboBox)().First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                    dialog.AcceptButton.PerformClick()
                End If
            End Sub
        timer.Start()
    End Sub

    Private Iterator Function AllControls(parent As Control) As IEnumerable(Of Control)
        For Each child As Control In parent.Controls
            Yield child
            For Each grandchild As Control In AllControls(child)
                Yield grandchild
            Next
        Next
    End Function

    ''' <summary>Runs the form's message loop, so its timer ticks.</summary>
    Sub Pump(milliseconds As Integer)
        Dim clock As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While clock.ElapsedMilliseconds < milliseconds
    End Sub

    ''' <summary>A new file of the given size, all zeros, in a folder of its own; the players don't decode it.</summary>
    Function MakeFile(name As String, Optional size As Long = 1000) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "odsp-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim file As String = Path.Combine(folder, name)
        Using stream As FileStream = IO.File.Create(file)
            stream.SetLength(size)
        End Using
        Return file
    End Function

End Module
