' Shows a settings page built as HTML inside a WebBrowser control and saves its choices to the
' registry. On load, startSet reads the stored interval through loadReg, which creates the
' SolneVex key with defaults on first run. It also checks the Run key for the startup entry and
' marks the matching options as selected in the generated page. When the page's form is submitted,
' the Navigating handler cancels the navigation, writes the interval and startup choice back to
' the registry, resets mainForm.Timer1's interval in milliseconds and hides the form. loadPath
' reads the Path value that loadReg keeps filled.
Imports Microsoft.Win32
Public Class setForm

    ''' <summary>
    ''' Hours between verses as read by loadReg; the String it returns is converted to Short on
    ''' assignment.
    ''' </summary>
    Private storedTime As Short
    ''' <summary>
    ''' Each holds either Nothing or "selected ", which is spliced into an option tag so that the
    ''' matching option starts chosen; r1 to r6 map to the interval options, and m1 and m2 to the
    ''' startup options.
    ''' </summary>
    Private r1, r2, r3, r4, r5, r6, m1, m2 As String

    Private Sub setForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        startSet()
        mainForm.FlushMemory()
    End Sub

    Sub startSet()
        ' Cleared first so that running startSet again leaves only one option of each select
        ' marked.
        r1 = Nothing
        r2 = Nothing
        r3 = Nothing
        r4 = Nothing
        r5 = Nothing
        r6 = Nothing
        m1 = Nothing
        m2 = Nothing
        storedTime = loadReg()
        ' Any stored value other than 1, 4, 6, 12 or 48 falls to r5, so the 24-hour option is
        ' shown for it.
        If storedTime = 1 Then
            r1 = "selected "
        ElseIf storedTime = 4 Then
            r2 = "selected "
        ElseIf storedTime = 6 Then
            r3 = "selected "
        ElseIf storedTime = 12 Then
            r4 = "selected "
        ElseIf storedTime = 48 Then
            r6 = "selected "
        Else
            r5 = "selected "
        End If

        ' Startup counts as on when the Run key has the program's value at all; what the value
        ' contains is not compared.
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "SolneVex Daily Verse", Nothing) Is Nothing Then
            m2 = "selected "
        Else
            m1 = "selected "
        End If

        ' Assigning DocumentText loads the page; the empty form action means submitting it fires a
        ' navigation, which webBrowser1_Navigating intercepts.
        WebBrowser1.DocumentText = "<html dir=rtl><meta http-equiv='Content-Type' content='text/html; charset=utf-8'><meta http-equiv='Content-Language' content='fa'><STYLE TYPE='text/css'>" & _
        "input.searchf{color:#333;font-family: helvetica,sans-serif;font-size:88%;height: 21px;font-weight:bold;border:1px solid;border-top-color:#999;" & _
        "border-left-color:#999;border-right-color:#666;border-bottom-color:#666;margine-top:0;background-color:#ddd}" & _
        ".DF {FONT-SIZE: 8pt; FONT-FAMILY: Tahoma; text-align:right; text-direction:rtl; padding:2px}" & _
        ".DF A:link { FONT-SIZE: 8pt; COLOR:#000080; FONT-FAMILY: Tahoma; TEXT-DECORATION: none }" & _
        ".DF A:visited { FONT-SIZE: 8pt; COLOR: #000080; FONT-FAMILY: Tahoma; TEXT-DECORATION: none }" & _
        ".DF A:hover { FONT-SIZE: 8pt; COLOR: #176200; FONT-FAMILY: Tahoma; TEXT-DECORATION: underline }" & _
        ".dropf { position:relative; color:#333; font-family: Tahoma; font-size:100%; height: 20px; border:1px solid; border-color:#999; background-color:#CAE4FF;}" & _
        "</STYLE><body><div class='DF'><b>" & _
        "&#1578;&#1606;&#1590;&#1740;&#1605;&#1575;&#1578; &#1576;&#1585;&#1606;&#1575;&#1605;&#1607;" & _
        "</b><br><br>" & _
        "&#1586;&#1605;&#1575;&#1606; &#1576;&#1585;&#1575;&#1740; &#1606;&#1588;&#1575;&#1606; &#1583;&#1575;&#1583;&#1606; &#1570;&#1740;&#1607; &#1580;&#1583;&#1740;&#1583;: " & _
        "&#1607;&#1585; " & _
        "&nbsp<select name='setTime'  class='dropf'> >" & _
        "<option " & r1 & "value='1'>1 &#1587;&#1575;&#1593;&#1578;</option>" & _
        "<option " & r2 & "value='4'>4 &#1587;&#1575;&#1593;&#1578;</option>" & _
        "<option " & r3 & "value='6'>6 &#1587;&#1575;&#1593;&#1578;</option>" & _
        "<option " & r4 & "value='12'>12 &#1587;&#1575;&#1593;&#1578;</option>" & _
        "<option " & r5 & "value='24'>24 &#1587;&#1575;&#1593;&#1578;</option>" & _
        "<option " & r6 & "value='48'>48 &#1587;&#1575;&#1593;&#1578;</option>" & _
        "</select>" & _
        "<br><br>" & _
        "&#1575;&#1580;&#1585;&#1575;&#1740; &#1582;&#1608;&#1583;&#1705;&#1575;&#1585; " & _
        "&#1576;&#1585;&#1606;&#1575;&#1605;&#1607; &#1576;&#1607; &#1607;&#1605;&#1585;&#1575;&#1607; &#1588;&#1585;&#1608;&#1593; " & _
        "&#1608;&#1740;&#1606;&#1583;&#1608;&#1586; " & _
        "&nbsp<select name='setStart'  class='dropf'> >" & _
        "<option " & m1 & "value='1'>&#1570;&#1585;&#1740;</option>" & _
        "<option " & m2 & "value='2'>&#1582;&#1740;&#1585;</option>" & _
        "</select>" & _
        "</div><br><br>" & _
        "<div align='center'><form action=''>" & _
        "<input type='submit' value='" & "&#1584;&#1582;&#1740;&#1585;&#1607; &#1587;&#1575;&#1586;&#1740; &#1578;&#1606;&#1592;&#1740;&#1605;&#1575;&#1578;" & "' class='searchf'>" & _
        "</form></div></body></html>"

    End Sub

    ''' <summary>
    ''' Reads the chosen values of both selects through the DOM, so the page itself never has to
    ''' post anywhere.
    ''' </summary>
    Private Sub webBrowser1_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating

        Dim page As HtmlDocument
        Dim timeValue, startValue As String
        Dim key As RegistryKey
        page = WebBrowser1.Document
        ' Setting DocumentText first navigates to a blank page, before the generated page and its
        ' selects exist; that navigation is left to go on.
        If page Is Nothing OrElse page.All.Item("setTime") Is Nothing Then Exit Sub
        timeValue = page.All.Item("setTime").GetAttribute("value")
        startValue = page.All.Item("setStart").GetAttribute("value")

        ' Stored as text, the same form loadReg returns.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SolneVex", "Time", timeValue)
        ' Cancelling keeps the settings page in place instead of loading the form's target.
        e.Cancel = True

        ' Option 1 writes the executable path into the Run key; option 2 removes the value only
        ' when it exists, since DeleteValue on a missing name throws.
        If CInt(startValue) = 1 Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "SolneVex Daily Verse", Application.ExecutablePath)
        Else
            If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "SolneVex Daily Verse", Nothing) IsNot Nothing Then
                key = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                key.DeleteValue("SolneVex Daily Verse")
                key.Close()
            End If
        End If
        ' Hours to milliseconds: 12 becomes 12 * 3600 * 1000 = 43,200,000; the largest option, 48,
        ' gives 172,800,000, which still fits in an Integer.
        mainForm.Timer1.Interval = CInt(timeValue) * 3600 * 1000
        ' Hidden rather than closed, so the form is not disposed.
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' On first run, with no SolneVex key, this writes Time "6" and Path, and registers startup.
    ''' Startup is therefore on by default.
    ''' </summary>
    Function loadReg() As String 'load regKey

        ' Opened read-only and closed at once; this only tests whether the key exists, and the
        ' later reads and writes go through My.Computer.Registry by full path.
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey("SolneVex")
        If key IsNot Nothing Then
            key.Close()
            ' Fills in Path from the current directory when the key exists without it.
            If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SolneVex", "Path", Nothing) Is Nothing Then My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SolneVex", "Path", Environment.CurrentDirectory)

            If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SolneVex", "Time", Nothing) IsNot Nothing Then
                Return My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SolneVex", "Time", Nothing)
            Else
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SolneVex", "Time", "6")
                Return ("6")
            End If
        Else
            Registry.CurrentUser.CreateSubKey("SolneVex").Close()
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SolneVex", "Time", "6")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SolneVex", "Path", Environment.CurrentDirectory)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "SolneVex Daily Verse", Application.ExecutablePath)
            Return ("6")
        End If

    End Function

    ''' <summary>
    ''' Gives the stored Path value, or Nothing when it is absent or reading it fails.
    ''' </summary>
    Function loadPath() As String 'load path from regKey

        Try
            Return My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SolneVex", "Path", Nothing)
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

End Class
