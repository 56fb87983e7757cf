' Shows a randomly chosen line from a data file as a small HTML card near the bottom-right corner
' of the screen. Menu items reshow the card or switch to the settings, help and about forms. Load
' positions the form, sets Timer1 from the hour count returned by setForm.loadReg and shows the
' first card; each tick and the random-verse item show a new one. ShowRandomVerse reads under
' setForm.loadPath, so a wrong path yields only an error message. The menu handlers hide the other
' forms so that one window is visible at a time.
Imports System.IO

Public Class mainForm
    ''' <summary>
    ''' Count of lines read so far by ShowRandomVerse; reset to zero on each call.
    ''' </summary>
    Dim j As Single
    Dim intv As Integer
    ''' <summary>
    ''' Holds the last line read, which after the loop is the chosen record.
    ''' </summary>
    Dim line As String

    ''' <summary>
    ''' Win32 call used by FlushMemory; passing -1 for both sizes asks Windows to trim the process
    ''' working set.
    ''' </summary>
    Private Declare Function SetProcessWorkingSetSize Lib "kernel32.dll" ( _
       ByVal process As IntPtr, ByVal minimumWorkingSetSize As Integer, _
       ByVal maximumWorkingSetSize As Integer) As Integer

    Private Sub mainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim screenRight As Integer = Screen.PrimaryScreen.WorkingArea.Right
        Dim screenBottom As Integer = Screen.PrimaryScreen.WorkingArea.Bottom
        NotifyIcon1.Visible = True

        ' Places the form 5 pixels in from the right and bottom edges of the primary screen's
        ' working area, so the taskbar stays uncovered.
        Me.Location = New Point(screenRight - Me.Width - 5, screenBottom - Me.Height - 5)
        ' loadReg gives hours: 2 gives 2 * 3600 * 1000 = 7,200,000 ms. Because this is Integer
        ' arithmetic, values above 596 hours overflow.
        Timer1.Interval = CInt(My.Forms.setForm.loadReg()) * 3600 * 1000
        Me.ShowRandomVerse()
        FlushMemory()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Hides the tray icon before End stops the process at once, so no icon is left behind in
        ' the tray.
        Me.NotifyIcon1.Visible = False
        End
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Hide()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Me.Hide()
        ' Builds the about page as a right-to-left UTF-8 HTML string with the same style block
        ' used for the verse card.
        My.Forms.About.WebBrowser1.DocumentText = "<html dir=rtl><meta http-equiv='Content-Type' content='text/html; charset=utf-8'><meta http-equiv='Content-Language' content='fa'><STYLE TYPE='text/css'>.DF {FONT-SIZE: 8pt; FONT-FAMILY: Tahoma; text-align:right; text-direction:rtl; padding:2px}.DF A:link { FONT-SIZE: 8pt; COLOR:#000080; FONT-FAMILY: Tahoma; TEXT-DECORATION: none }.DF A:visited { FONT-SIZE: 8pt; COLOR: #000080; FONT-FAMILY: Tahoma; TEXT-DECORATION: none }.DF A:hover { FONT-SIZE: 8pt; COLOR: #176200; FONT-FAMILY: Tahoma; TEXT-DECORATION: underline }</STYLE><body><br><br><br><br><br><div class='DF'>&#1606;&#1585;&#1605; &#1575;&#1601;&#1586;&#1575;&#1585; &#1570;&#1740;&#1607; &#1575;&#1605;&#1585;&#1608;&#1586; &#1662;&#1575;&#1585;&#1587; &#1602;&#1585;&#1570;&#1606;<br><br>&#1606;&#1587;&#1582;&#1607; 1.0<br><br>&#1575;&#1740;&#1606; &#1606;&#1587;&#1582;&#1607; &#1705;&#1575;&#1605;&#1604;&#1575; &#1585;&#1575;&#1740;&#1711;&#1575;&#1606; &#1576;&#1608;&#1583;&#1607; &#1608; &#1578;&#1608;&#1587;&#1591; &#1587;&#1575;&#1740;&#1578; <a href='http://www.verse-site.example/' target='_blank'>verse-site.example</a> &#1575;&#1585;&#1575;&#1740;&#1607; &#1605;&#1740; &#1588;&#1608;&#1583;.<br><br>&#1578;&#1605;&#1575;&#1605; &#1581;&#1602;&#1608;&#1602; &#1576;&#1585;&#1575;&#1740; <a href='http://www.verse-site.example/' target='_blank'>verse-site.example</a> &#1605;&#1581;&#1601;&#1608;&#1592; &#1575;&#1587;&#1578;.</div></body></html>"
        My.Forms.Help.Visible = False
        My.Forms.setForm.Visible = False
        My.Forms.About.Visible = True
    End Sub

    ''' <summary>
    ''' Fires once per configured interval and brings the card back even if the user hid it.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.ShowRandomVerse()
        My.Forms.About.Visible = False
        My.Forms.Help.Visible = False
        My.Forms.setForm.Visible = False
        Me.Visible = True
    End Sub

    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
        Me.Hide()
        My.Forms.About.Visible = False
        My.Forms.Help.Visible = False
        My.Forms.setForm.Visible = True
    End Sub

    Private Sub RandomVerseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RandomVerseToolStripMenuItem.Click
        Me.ShowRandomVerse()
        My.Forms.About.Visible = False
        My.Forms.Help.Visible = False
        My.Forms.setForm.Visible = False
        Me.Visible = True
        FlushMemory()
    End Sub

    Public Sub ShowRandomVerse()
        Randomize()
        Dim intv As Integer = Int(2176 * Rnd() + 1)
        j = 0
        Try
            Using sRead As StreamReader = New StreamReader(My.Forms.setForm.loadPath & "\help\data.dat")
                ' Reads intv lines, so line ends as the intv-th line. A file shorter than that
                ' leaves line as Nothing, and the Split below then throws into the Catch.
                Do While j <> intv
                    line = sRead.ReadLine()
                    j += 1
                Loop
                sRead.Close()
            End Using
            ' Records are %-separated: "2%255%text" puts 2 and 255 into the link and its label and
            ' text into the body. A line with fewer than three fields also ends in the Catch.
            Dim fields() As String = line.Split("%")
            Me.WebBrowser1.DocumentText = ("<html><meta http-equiv='Content-Type' content='text/html; charset=utf-8'><meta http-equiv='Content-Language' content='fa'><STYLE TYPE='text/css'>.DF {FONT-SIZE: 8pt; FONT-FAMILY: Tahoma; text-align:right; text-direction:rtl; padding:2px}.DF A:link { FONT-SIZE: 8pt; COLOR:#000080; FONT-FAMILY: Tahoma; TEXT-DECORATION: none }.DF A:visited { FONT-SIZE: 8pt; COLOR: #000080; FONT-FAMILY: Tahoma; TEXT-DECORATION: none }.DF A:hover { FONT-SIZE: 8pt; COLOR: #176200; FONT-FAMILY: Tahoma; TEXT-DECORATION: underline }</STYLE><body><div dir=rtl class='DF'><a href='http://www.verse-site.example/data/show.php?user=far&lang=far&sura=" + fields(0) + "&ayat=" + fields(1) + "' target='_blank'>&#1587;&#1608;&#1585;&#1607; " + fields(0) + " &#1570;&#1610;&#1607; " + fields(1) + "</a><br>" + fields(2) + "</div></body></html>")
        Catch ex As Exception
            ' Any read or parse failure shows this plain message instead of a card.
            Me.WebBrowser1.DocumentText = "Cannot Open the Database. Please Reinstall the program."
        End Try
        ' Runs on both success and failure, so the form always appears.
        Me.Visible = True
    End Sub

    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        Process.Start("http://www.verse-site.example/download/dailyverse.php?ver=1")
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        Me.Hide()
        My.Forms.About.Visible = False
        My.Forms.setForm.Visible = False
        My.Forms.Help.Visible = True
    End Sub

    ''' <summary>
    ''' Forces a full collection, waits for finalizers, then on NT-based Windows trims the working
    ''' set; called after load and after a manual verse request.
    ''' </summary>
    Public Shared Sub FlushMemory()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        If (Environment.OSVersion.Platform = PlatformID.Win32NT) Then
            SetProcessWorkingSetSize(Process.GetCurrentProcess().Handle, -1, -1)
        End If
    End Sub
End Class
