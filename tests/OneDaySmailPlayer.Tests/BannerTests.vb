''' <summary>The banner: downloaded from the banner server stand-in, cached for a day.</summary>
Public Class BannerTests

    ''' <summary>
    ''' The form caches banner images under these names; the tests read them back and age them with
    ''' SetLastWriteTime.
    ''' </summary>
    Private ReadOnly cachedMain As String = Path.Combine(ExeFilePath, "banner-main.png")
    Private ReadOnly cachedFill As String = Path.Combine(ExeFilePath, "banner-fill.png")
    ''' <summary>The stand-in serves the files of its own folder, which is this one.</summary>
    Private ReadOnly servedMain As String = Path.Combine(ExeFilePath, "osp", "banner-main.png")
    ''' <summary>
    ''' BannerServer.exe serves its own folder by request path, so these files hold the bytes a
    ''' download returns.
    ''' </summary>
    Private ReadOnly servedFill As String = Path.Combine(ExeFilePath, "osp", "banner-fill.png")

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test starts with no cached images.
    ''' </summary>
    Public Sub New()
        File.Delete(cachedMain)
        File.Delete(cachedFill)
    End Sub

    ''' <summary>Runs the stand-in on the port http_proxy names while the form starts.</summary>
    Private Shared Function NewFormWithServer() As Form1
        ' The server takes ProxyPort, the port NewForm puts into http_proxy, so the form's banner
        ' requests reach it.
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(ExeFilePath, "BannerServer.exe") & """ " & ProxyPort) With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Using server As Process = Process.Start(info)
            ' The server writes its first output line after listener.Start, so the form never
            ' starts before the server listens.
            server.StandardOutput.ReadLine()
            Try
                ' The server is killed once NewForm returns, after 50 ms of pumping, so every
                ' download must be done by then.
                Return NewForm()
            Finally
                server.Kill()
            End Try
        End Using
    End Function

    <Fact>
    Public Sub FirstStartDownloadsAndShowsBothImagesWhileTheCheckFormShows()
        Dim checkFormSeen As Boolean = False
        ' Polls from another thread every 10 ms for about five seconds, since the check form may
        ' show only while the UI thread is inside NewForm.
        Dim watch As New Threading.Thread(
            Sub()
                For i As Integer = 1 To 500
                    Try
                        checkFormSeen = checkFormSeen OrElse Application.OpenForms.OfType(Of FormChkUpdate)().Any(Function(f) f.Visible)
                    Catch ex As Exception ' the window list may change while it is read
                    End Try
                    Threading.Thread.Sleep(10)
                Next
            End Sub)
        watch.IsBackground = True
        watch.Start()
        Dim form As Form1 = NewFormWithServer()

        Assert.Equal(File.ReadAllBytes(servedMain), File.ReadAllBytes(cachedMain))
        Assert.Equal(File.ReadAllBytes(servedFill), File.ReadAllBytes(cachedFill))
        Dim main As PictureBox = Find(Of PictureBox)(form, "PictureBoxBunnerMain")
        Dim fill As PictureBox = Find(Of PictureBox)(form, "PictureBoxBunnerFill")
        Assert.Equal({cachedMain, cachedFill}, {main.ImageLocation, fill.ImageLocation})
        ' The fill box starts at 209, which is where the main box ends.
        Assert.Equal({209, 209, 452}, {main.Width, fill.Left, fill.Width})
        Assert.True(checkFormSeen)
        Assert.Empty(Application.OpenForms.OfType(Of FormChkUpdate)())
        form.Close()
    End Sub

    <Fact>
    Public Sub CachedImagesAreUsedUntilADayOld()
        ' Both cache files hold the fill image, so a cached main shows 1 wide and a downloaded one
        ' shows 209 wide.
        File.Copy(servedFill, cachedMain)
        File.Copy(servedFill, cachedFill)
        ' At 23 hours the cached file is kept; at 25 hours, which is past a day, it is downloaded
        ' again.
        File.SetLastWriteTime(cachedMain, Now.AddHours(-23))
        Dim form As Form1 = NewFormWithServer()
        Assert.Equal(1, Find(Of PictureBox)(form, "PictureBoxBunnerMain").Width)
        Assert.Equal(File.ReadAllBytes(servedFill), File.ReadAllBytes(cachedMain))
        form.Close()

        File.SetLastWriteTime(cachedMain, Now.AddHours(-25))
        form = NewFormWithServer()
        Assert.Equal(209, Find(Of PictureBox)(form, "PictureBoxBunnerMain").Width)
        Assert.Equal(File.ReadAllBytes(servedMain), File.ReadAllBytes(cachedMain))
        form.Close()
    End Sub

    <Fact>
    Public Sub WithNoServerTheDesignerImageStays()
        ' Nothing listens on ProxyPort, so the designer image of 209 by 52 stays and ImageLocation
        ' is not set.
        Dim form As Form1 = NewForm()
        Dim main As PictureBox = Find(Of PictureBox)(form, "PictureBoxBunnerMain")
        Assert.Null(main.ImageLocation)
        Assert.Equal(New Drawing.Size(209, 52), main.Image.Size)
        form.Close()
    End Sub

End Class
