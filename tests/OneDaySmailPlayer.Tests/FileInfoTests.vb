''' <summary>Each file's start point and lap time, kept in Config.xml beside the program.</summary>
Public Class FileInfoTests

    ''' <summary>
    ''' Each test gets a new instance that deletes Config.xml, so every test starts with no saved
    ''' values.
    ''' </summary>
    Public Sub New()
        File.Delete(ConfigXml)
    End Sub

    Private Shared Function Boxes(form As Form1) As String()
        Return {Text(form, "TextBoxStartPos1"), Text(form, "TextBoxLapTime1")}
    End Function

    ''' <summary>Fills the left boxes and lets the lap timer take the values, as it does for a user.</summary>
    Private Shared Sub Enter(form As Form1, startPoint As String, lapTime As String)
        Type(form, "TextBoxStartPos1", startPoint)
        Type(form, "TextBoxLapTime1", lapTime)
        Pump(700)
    End Sub

    Private Shared Function SavedRows() As DataRow()
        Dim saved As New DataSet()
        ' Each FILE_INFO row holds, in order, the file name, its size in bytes, the start point
        ' and the lap time, as the expected rows show.
        saved.ReadXml(ConfigXml)
        Return saved.Tables("FILE_INFO").Select()
    End Function

    <Fact>
    Public Sub ValuesComeBackAfterARestart()
        Dim clip As String = MakeFile("clip.mp4")
        Dim form As Form1 = NewForm()
        Drop(form, "PanelLeft", clip)
        Enter(form, "12.34", "75.5")
        form.Close()

        form = NewForm()
        Drop(form, "PanelLeft", clip)
        Assert.Equal({"12.34", "75.5"}, Boxes(form))
        ' Loading the file also seeks the player to its saved start point.
        Assert.Equal(12.34, Position(form, 1))
        form.Close()
    End Sub

    <Fact>
    Public Sub ValuesComeBackAfterSwitchingToAnotherFile()
        Dim first As String = MakeFile("first.mp4"), second As String = MakeFile("second.mp4")
        Dim form As Form1 = NewForm()
        Drop(form, "PanelLeft", first)
        Enter(form, "5.5", "30")
        Drop(form, "PanelLeft", second)
        ' A file with no row gets the defaults 0 and 60, and the first file's values survive the
        ' switch without a restart.
        Assert.Equal({"0", "60"}, Boxes(form))
        Drop(form, "PanelLeft", first)
        Assert.Equal({"5.5", "30"}, Boxes(form))
        form.Close()
    End Sub

    <Fact>
    Public Sub AQuotedNameKeepsItsValuesAndAnotherSizeGetsItsOwnRow()
        ' Both files have the same name, apostrophe included, in two folders, so only the size
        ' tells them apart and each gets its own row.
        Dim small As String = MakeFile("it's.mp4", 1000), large As String = MakeFile("it's.mp4", 2000)
        Dim form As Form1 = NewForm()
        Drop(form, "PanelLeft", small)
        Enter(form, "3.25", "45")
        Drop(form, "PanelLeft", large)
        Assert.Equal({"0", "60"}, Boxes(form))
        Enter(form, "7", "50")
        form.Close()

        Assert.Equal({"it's.mp4 1000 3.25 45", "it's.mp4 2000 7 50"}, SavedRows().Select(Function(row) String.Join(" ", row.ItemArray)))
        form = NewForm()
        Drop(form, "PanelLeft", small)
        Assert.Equal({"3.25", "45"}, Boxes(form))
        form.Close()
    End Sub

    <Fact>
    Public Sub AFileOver2GBKeepsItsValuesThroughASwitchAndAClose()
        ' 3L keeps the product a Long: 3,221,225,472 bytes is above Integer's 2,147,483,647, so
        ' the size must survive as a Long in the key.
        Dim big As String = MakeFile("big.mp4", 3L * 1024 * 1024 * 1024)
        Dim form As Form1 = NewForm()
        Drop(form, "PanelLeft", big)
        Enter(form, "8.5", "40")
        Drop(form, "PanelLeft", MakeFile("small.mp4"))
        Drop(form, "PanelLeft", big)
        Assert.Equal({"8.5", "40"}, Boxes(form))
        ' New values for a file that already has a row must replace that row, as the restart
        ' shows.
        Enter(form, "9.25", "40")
        form.Close()

        form = NewForm()
        Drop(form, "PanelLeft", big)
        Assert.Equal({"9.25", "40"}, Boxes(form))
        form.Close()
    End Sub

    <Fact>
    Public Sub WithNoConfigTheBoxesStartAt0And60AndClosingWritesOneRowPerLoadedFile()
        Dim form As Form1 = NewForm()
        Drop(form, "PanelLeft", MakeFile("only.mp4"))
        Assert.Equal({"0", "60"}, Boxes(form))
        ' Gives the timer time to take the default values, so closing also writes a row for a file
        ' nobody edited.
        Pump(700)
        form.Close()
        Assert.Equal({"only.mp4 1000 0 60"}, SavedRows().Select(Function(row) String.Join(" ", row.ItemArray)))
    End Sub

End Class
