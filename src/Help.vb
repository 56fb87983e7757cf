''' <summary>
''' Shows a help window whose content is a right-to-left HTML page built in code and handed to a
''' WebBrowser control when the form loads. Clicking the picture box hides the form instead of
''' closing it, so the same instance and its loaded page are kept. The page's two images come from a
''' help folder under setForm.loadPath, so that path must be set before the form first loads. After
''' the page text is assigned, mainForm.FlushMemory is called.
''' </summary>
Public Class Help

    ''' <summary>
    ''' Hide keeps the form alive. Load is raised only the first time an instance is shown, so
    ''' showing it again reuses the page that is already built. A later change to setForm.loadPath
    ''' is therefore not picked up by this instance.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Hide()
    End Sub

    Private Sub Help_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The whole page is one concatenated string. The dir=rtl attribute and the charset meta
        ' set right-to-left layout and UTF-8 decoding. The visible text is written as numeric
        ' character references, so the source string stays ASCII. Image sources are joined with
        ' backslashes into local file paths; for example, a loadPath of C:\App gives
        ' C:\App\help\help1.jpg. The .DF class applies the shared Tahoma font and right alignment.
        ' Its link rules keep links undecorated until hover. The second div uses a two-column
        ' table: the second image sits in the left half and the bullet text in the right.
        WebBrowser1.DocumentText = "<html dir=rtl><meta http-equiv='Content-Type' content='text/html; charset=utf-8'><meta http-equiv='Content-Language' content='fa'>" & _
                                   "<STYLE TYPE='text/css'>" & _
                                   ".DF {FONT-SIZE: 8pt; FONT-FAMILY: Tahoma; text-align:right; text-direction:rtl; padding:2px}" & _
                                   ".DF A:link { FONT-SIZE: 8pt; COLOR:#000080; FONT-FAMILY: Tahoma; TEXT-DECORATION: none }" & _
                                   ".DF A:visited { FONT-SIZE: 8pt; COLOR: #000080; FONT-FAMILY: Tahoma; TEXT-DECORATION: none }" & _
                                   ".DF A:hover { FONT-SIZE: 8pt; COLOR: #176200; FONT-FAMILY: Tahoma; TEXT-DECORATION: underline }</STYLE>" & _
                                   "<body>" & _
                                   "<div class='DF'>" & _
                                   "<b>&#1585;&#1575;&#1607;&#1606;&#1605;&#1575;&#1740; &#1575;&#1587;&#1578;&#1601;&#1575;&#1583;&#1607; &#1575;&#1586; &#1606;&#1585;&#1605; &#1575;&#1601;&#1586;&#1575;&#1585; &#1570;&#1740;&#1607; &#1575;&#1605;&#1585;&#1608;&#1586; &#1662;&#1575;&#1585;&#1587; &#1602;&#1585;&#1570;&#1606;</b>" & _
                                   "<br><br>&#1576;&#1585;&#1606;&#1575;&#1605;&#1607; &#1583;&#1585; &#1581;&#1575;&#1604;&#1578; &#1575;&#1580;&#1585;&#1575;:<br><br>" & _
                                   "<img src='" & setForm.loadPath & "\help\help1.jpg'>" & _
                                   "<br><br>&nbsp - &#1570;&#1740;&#1705;&#1608;&#1606; &#1576;&#1585;&#1606;&#1575;&#1605;&#1607; &#1576;&#1607; &#1588;&#1705;&#1604; &#1740;&#1705; &#1705;&#1585;&#1607; &#1587;&#1576;&#1586; &#1583;&#1585; &#1711;&#1608;&#1588;&#1607; &#1587;&#1605;&#1578; &#1585;&#1575;&#1587;&#1578; &#1589;&#1601;&#1581;&#1607; &#1592;&#1575;&#1607;&#1585; &#1605;&#1740; &#1588;&#1608;&#1583;." & _
                                   "<br>&nbsp - &#1576;&#1575; &#1705;&#1604;&#1740;&#1705; &#1705;&#1585;&#1583;&#1606; &#1585;&#1608;&#1740; &#1601;&#1604;&#1588; &#1606;&#1575;&#1585;&#1606;&#1580;&#1740;, &#1589;&#1601;&#1581;&#1607; &#1570;&#1740;&#1607; &#1575;&#1605;&#1585;&#1608;&#1586; &#1576;&#1587;&#1578;&#1607; &#1605;&#1740; &#1588;&#1608;&#1583;." & _
                                   "<br>&nbsp - &#1576;&#1575; &#1705;&#1604;&#1740;&#1705; &#1705;&#1585;&#1583;&#1606; &#1585;&#1608;&#1740; &#1588;&#1605;&#1575;&#1585;&#1607; &#1570;&#1740;&#1607;, &#1589;&#1601;&#1581;&#1607; &#1587;&#1575;&#1740;&#1578; &#1662;&#1575;&#1585;&#1587; &#1602;&#1585;&#1570;&#1606; &#1576;&#1585;&#1575;&#1740; &#1570;&#1740;&#1607; &#1605;&#1608;&#1585;&#1583; &#1606;&#1592;&#1585; &#1576;&#1575;&#1586; &#1605;&#1740; &#1588;&#1608;&#1583;." & _
                                   "<br><br><br>&#1662;&#1606;&#1580;&#1585;&#1607; &#1705;&#1606;&#1578;&#1585;&#1604; &#1576;&#1585;&#1606;&#1575;&#1605;&#1607;:<br><br></div>" & _
                                   "<div class='DF'>" & _
                                   "<table width='100%' border='0' cellpadding='0' cellspacing='0'><tr valign='top'><td width='50%'><img src='" & setForm.loadPath & "\help\help2.jpg'></td>" & _
                                   "<td><div align=center><table width='90%'><tr valign='top'><td class='DF'>" & _
                                   "<br>&nbsp - &#1576;&#1575; &#1585;&#1575;&#1740;&#1578; &#1705;&#1604;&#1740;&#1705; &#1705;&#1585;&#1583;&#1606; &#1585;&#1608;&#1740; &#1570;&#1740;&#1705;&#1608;&#1606; &#1576;&#1585;&#1606;&#1575;&#1605;&#1607;, &#1662;&#1606;&#1580;&#1585;&#1607; &#1705;&#1606;&#1578;&#1585;&#1604; &#1576;&#1575;&#1586; &#1605;&#1740; &#1588;&#1608;&#1583;." & _
                                   "<br><br>&nbsp - &#1576;&#1575; &#1705;&#1604;&#1740;&#1705; &#1585;&#1608;&#1740; Settings &#1605;&#1740; &#1578;&#1608;&#1575;&#1606;&#1740;&#1583; &#1578;&#1606;&#1590;&#1740;&#1605;&#1575;&#1578; &#1576;&#1585;&#1606;&#1575;&#1605;&#1607; &#1585;&#1575; &#1578;&#1594;&#1740;&#1740;&#1585; &#1583;&#1607;&#1740;&#1583;." & _
                                   "<br><br>&nbsp - &#1576;&#1575; &#1705;&#1604;&#1740;&#1705; &#1585;&#1608;&#1740; Random &#1740;&#1705; &#1570;&#1740;&#1607; &#1576;&#1607; &#1589;&#1608;&#1585;&#1578; &#1578;&#1589;&#1575;&#1583;&#1601;&#1740; &#1606;&#1605;&#1575;&#1740;&#1588; &#1583;&#1575;&#1583;&#1607; &#1605;&#1740; &#1588;&#1608;&#1583;." & _
                                   "<br><br>&nbsp - &#1576;&#1575; &#1705;&#1604;&#1740;&#1705; &#1585;&#1608;&#1740; Exit, &#1575;&#1586; &#1576;&#1585;&#1606;&#1575;&#1605;&#1607; &#1582;&#1575;&#1585;&#1580; &#1605;&#1740; &#1588;&#1608;&#1740;&#1583;." & _
                                   "<br><br><div align ='center'><a href='http://www.solnevex.com/' target='_blank'>SolneVex.com</a></div>" & _
                                   "</td></tr></table></div></td></tr></table></div></body></html>"
        ' This runs straight after DocumentText is assigned, once per Load. Assigning DocumentText
        ' starts the navigation asynchronously, so the page may not have finished rendering when
        ' this call is made.
        mainForm.FlushMemory()
    End Sub

End Class
