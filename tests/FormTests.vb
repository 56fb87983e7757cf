' One class, so the tests run one at a time: they share the registry and the forms' default
' instances.
Public Class FormTests
    ''' <summary>
    ''' Registry key holding the Time and Path values that the tests read and write through the full
    ''' HKEY_CURRENT_USER name.
    ''' </summary>
    Const Key As String = "HKEY_CURRENT_USER\SolneVex"
    ''' <summary>
    ''' Whether a value named RunName exists under this key is what the tests treat as the
    ''' start-with-Windows choice.
    ''' </summary>
    Const RunKey As String = "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run"
    Const RunName As String = "SolneVex Daily Verse"

    Private Shared Function Field(ByVal target As Object, ByVal name As String) As Object
        ' This reads a private instance field by reflection. GetField returns Nothing for an
        ' unknown name, so a misspelt field fails here with a NullReferenceException rather than a
        ' failed assertion.
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    ' Raises an event through the control's own protected On<name> method, as a click or a tick does.
    Private Shared Sub Raise(ByVal target As Object, ByVal method As String, Optional ByVal args As EventArgs = Nothing)
        ' When no args are passed, EventArgs.Empty is passed instead, because the On<name> methods
        ' take exactly one argument.
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {If(args, EventArgs.Empty)})
    End Sub

    Private Shared Sub SetPath(ByVal folder As String)
        Registry.SetValue(Key, "Path", folder)
    End Sub

    Private Shared Sub AssertVisible(ByVal shown As Form)
        ' Exactly the given form must be visible, and each of the other three hidden.
        For Each f As Form In New Form() {SolneVex.My.Forms.mainForm, SolneVex.My.Forms.setForm, SolneVex.My.Forms.Help, SolneVex.My.Forms.About}
            Assert.Equal(f Is shown, f.Visible)
        Next
    End Sub

    <Fact>
    Public Sub FirstStartStoresDefaultsAndPlacesPopup()
        ' Removing the key and the Run value makes the next load a first start.
        Registry.CurrentUser.DeleteSubKeyTree("SolneVex", False)
        Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run").DeleteValue(RunName, False)
        ' Assigning Nothing disposes the default instance, so the next access builds a new form
        ' and runs its load again.
        SolneVex.My.Forms.mainForm = Nothing
        Dim main As mainForm = SolneVex.My.Forms.mainForm
        main.Show()
        Assert.Equal("6", Registry.GetValue(Key, "Time", Nothing))
        Assert.Equal(Environment.CurrentDirectory, Registry.GetValue(Key, "Path", Nothing))
        Assert.NotNull(Registry.GetValue(RunKey, RunName, Nothing))
        ' The default Time of "6" hours becomes 6 × 3,600,000 = 21,600,000 milliseconds.
        Assert.Equal(21600000, main.Timer1.Interval)
        Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
        ' The popup's bottom-right corner sits 5 pixels inside the primary screen's working area.
        Assert.Equal(New Point(area.Right - 5, area.Bottom - 5), New Point(main.Right, main.Bottom))

        Registry.SetValue(Key, "Time", "12")
        SolneVex.My.Forms.mainForm = Nothing
        SolneVex.My.Forms.mainForm.Show()
        ' The new form reads the stored "12" and sets 12 × 3,600,000 = 43,200,000 ms, so the value
        ' is read on load, not only written.
        Assert.Equal(43200000, SolneVex.My.Forms.mainForm.Timer1.Interval)
    End Sub

    <Fact>
    Public Sub RandomVerseComesFromShippedData()
        Dim main As mainForm = SolneVex.My.Forms.mainForm
        ' The program's output folder, copied beside the tests with its help folder.
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar)
        SetPath(folder)
        ' Clearing the field proves that the call below sets it anew.
        GetType(mainForm).GetField("line", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(main, Nothing)
        main.Hide()
        main.ShowRandomVerse()
        Dim line As String = Field(main, "line")
        ' A verse line has three parts separated by "%". For example, "a%b%c" splits into 3.
        Assert.Equal(3, line.Split("%"c).Length)
        Assert.Contains(line, File.ReadAllLines(Path.Combine(folder, "help", "data.dat")))
        Assert.True(main.Visible)

        ' With no data.dat the page tells the user so, and the popup still shows.
        SetPath(Path.GetTempPath())
        ' The form is hidden first, so Visible being True shows that the call displayed it again.
        main.Hide()
        main.ShowRandomVerse()
        Assert.True(main.Visible)
    End Sub

    <Fact>
    Public Sub TimerTickShowsPopupAndHidesOthers()
        SolneVex.My.Forms.About.Show()
        SolneVex.My.Forms.Help.Show()
        SolneVex.My.Forms.setForm.Show()
        SolneVex.My.Forms.mainForm.Hide()
        ' This raises the tick as the timer itself would, without waiting for the interval.
        Raise(SolneVex.My.Forms.mainForm.Timer1, "OnTick")
        AssertVisible(SolneVex.My.Forms.mainForm)
    End Sub

    <Fact>
    Public Sub MenuItemsShowTheirOwnForm()
        Dim main As mainForm = SolneVex.My.Forms.mainForm
        ' Each click must also hide whichever form the previous click showed.
        main.SettingsToolStripMenuItem.PerformClick()
        AssertVisible(SolneVex.My.Forms.setForm)
        main.HelpToolStripMenuItem.PerformClick()
        AssertVisible(SolneVex.My.Forms.Help)
        main.AboutToolStripMenuItem.PerformClick()
        AssertVisible(SolneVex.My.Forms.About)
        main.RandomVerseToolStripMenuItem.PerformClick()
        AssertVisible(main)
    End Sub

    <Fact>
    Public Sub SettingsPageMarksStoredChoices()
        Dim settings As setForm = SolneVex.My.Forms.setForm
        Dim marks As New Dictionary(Of String, String) From {{"1", "r1"}, {"4", "r2"}, {"6", "r3"}, {"12", "r4"}, {"48", "r6"}, {"3", "r5"}}
        For Each pair In marks
            Registry.SetValue(Key, "Time", pair.Key)
            settings.startSet()
            For Each r As String In marks.Values
                Assert.Equal(If(r = pair.Value, "selected ", Nothing), Field(settings, r))
            Next
        Next

        ' With the Run value present, m1 is marked and m2 is not. After deleting it, the marks
        ' swap.
        Registry.SetValue(RunKey, RunName, "SolneVex.exe")
        settings.startSet()
        Assert.Equal("selected ", Field(settings, "m1"))
        Assert.Null(Field(settings, "m2"))
        Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True).DeleteValue(RunName)
        settings.startSet()
        Assert.Null(Field(settings, "m1"))
        Assert.Equal("selected ", Field(settings, "m2"))

        ' Setting the page first navigates to a blank page, before its selects exist: that
        ' navigation goes on and nothing is saved.
        Dim blank As New WebBrowserNavigatingEventArgs(New Uri("about:blank"), "")
        Raise(settings.WebBrowser1, "OnNavigating", blank)
        Assert.False(blank.Cancel)
        ' Time still holds the "3" left by the last loop pass, so the blank navigation saved
        ' nothing.
        Assert.Equal("3", Registry.GetValue(Key, "Time", Nothing))
    End Sub

    <Fact>
    Public Sub CloseImageHidesItsForm()
        ' setForm is left out of this loop. Each of these forms must hide itself when its
        ' PictureBox1 is clicked.
        For Each f As Form In New Form() {SolneVex.My.Forms.mainForm, SolneVex.My.Forms.Help, SolneVex.My.Forms.About}
            f.Show()
            Raise(f.Controls("PictureBox1"), "OnClick")
            Assert.False(f.Visible)
        Next
    End Sub
End Class
