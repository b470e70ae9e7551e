' Form1 is shown, used and closed as a user would; each form raises its own Load and FormClosing.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test reads and writes the same registry key and game log, so parallel runs are disabled,
''' and each new instance first deletes the key so stored choices never carry over between tests.
''' </summary>
Public Class Form1Tests
    Const Key As String = "HKEY_CURRENT_USER\Software\CytaFen\Populous IP"
    Shared ReadOnly GameLog As String = Environment.GetEnvironmentVariable("GAME_LOG")

    Public Sub New()
        ' Nothing stored, whatever an earlier run left in ~/.mono/registry.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\CytaFen\Populous IP", False)
    End Sub

    Private Shared Function Shown() As Form1
        Dim form As New Form1()
        form.Show()
        Return form
    End Function

    Private Shared Function Logged() As String
        ' Returns an empty string when no log file exists yet, so the lengths and substrings taken
        ' from it start at zero.
        Return If(IO.File.Exists(GameLog), IO.File.ReadAllText(GameLog), "")
    End Function

    ' Clicks Launch, closes the form and returns the line that the stand-in game then logs.
    Private Shared Function Launch(ByVal form As Form1) As String
        ' Only text appended after this length counts, so lines left by earlier launches are
        ' ignored.
        Dim before = Logged().Length
        form.Button1.PerformClick()
        form.Close()
        ' Polls up to 100 times at 100 ms, about ten seconds, until the new text ends with a line
        ' feed, so a half-written line is never returned; on timeout Nothing fails the caller's
        ' Assert.Equal.
        For tries = 1 To 100
            Dim added = Logged().Substring(before)
            If added.EndsWith(vbLf) Then Return added.TrimEnd()
            Threading.Thread.Sleep(100)
        Next
        Return Nothing
    End Function

    Private Shared Function LocalAddress() As String
        ' The expected /boundip value is the first address that the host name resolves to.
        Return Net.Dns.GetHostByName(Net.Dns.GetHostName()).AddressList(0).ToString()
    End Function

    <Fact>
    Public Sub LoadShowsDefaultsThenStoredChoices()
        Dim form = Shown()
        Assert.Equal("Name", form.TextBox1.Text)
        Assert.Equal("IP", form.MaskedTextBox1.Text)
        Assert.True(form.Hard.Checked And form.host.Checked And form.globe.Checked)
        form.Close()
        ' Storing 0 in each value should select the other option of every radio pair on the next
        ' Load.
        Microsoft.Win32.Registry.SetValue(Key, "Hard", 0)
        Microsoft.Win32.Registry.SetValue(Key, "Host", 0)
        Microsoft.Win32.Registry.SetValue(Key, "Globe", 0)
        form = Shown()
        Assert.True(form.soft.Checked And form.join.Checked And form.lan.Checked)
        form.Close()
    End Sub

    <Fact>
    Public Sub ClosingStoresWhatTheFormHoldsForTheNextStart()
        Dim form = Shown()
        form.TextBox1.Text = "Player"
        form.MaskedTextBox1.Text = "127.0.0.2"
        form.soft.Checked = True
        form.host.Checked = True
        form.lan.Checked = True
        form.Close()
        Assert.Equal("Player", Microsoft.Win32.Registry.GetValue(Key, "Name", Nothing))
        Assert.Equal("127.0.0.2", Microsoft.Win32.Registry.GetValue(Key, "IP", Nothing))
        ' Choices are stored as integers: soft gives Hard 0, host gives Host 1, and lan gives
        ' Globe 0.
        Assert.Equal({0, 1, 0}, {"Hard", "Host", "Globe"}.Select(Function(n) Microsoft.Win32.Registry.GetValue(Key, n, Nothing)))
        form = Shown()
        Assert.Equal("Player", form.TextBox1.Text)
        Assert.Equal("127.0.0.2", form.MaskedTextBox1.Text)
        Assert.True(form.soft.Checked And form.host.Checked And form.lan.Checked)
        form.Close()
    End Sub

    <Fact>
    Public Sub LaunchHostsOnTheGlobeWithHardware()
        Dim form = Shown()
        form.TextBox1.Text = "Player"
        Assert.Equal("D3DPopTB.exe /nPlayer /h tcp /boundip " & LocalAddress() & " /externip 127.0.0.1 /allres", Launch(form))
    End Sub

    <Fact>
    Public Sub LaunchJoinsOnTheLanWithSoftware()
        Dim form = Shown()
        form.TextBox1.Text = "Player"
        form.MaskedTextBox1.Text = "127.0.0.2"
        form.soft.Checked = True
        form.join.Checked = True
        form.lan.Checked = True
        ' Joining puts the MaskedTextBox text after /j tcp, and lan leaves out /externip.
        Assert.Equal("PopTB.exe /nPlayer /j tcp 127.0.0.2 /boundip " & LocalAddress() & " /allres", Launch(form))
    End Sub

    <Fact>
    Public Sub LaunchWithoutTheAddressServiceStartsOnlyALanGame()
        Dim proxy = Net.WebRequest.DefaultWebProxy
        ' Nothing listens on port 1, so the address request fails with a WebException that
        ' PerformClick passes on.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:1") ' nothing listens there
        Try
            Dim form = Shown()
            Dim before = Logged()
            Assert.Throws(Of Net.WebException)(Sub() form.Button1.PerformClick())
            ' Gives any game started by mistake time to write its line before the log is checked
            ' for changes.
            Threading.Thread.Sleep(1000)
            Assert.Equal(before, Logged())
            form.lan.Checked = True
            ' With lan chosen the click succeeds despite the failing proxy, and the untouched
            ' defaults Name and IP go into the command line.
            Assert.Equal("D3DPopTB.exe /nName /h tcp IP /boundip " & LocalAddress() & " /allres", Launch(form))
        Finally
            ' Restores the shared default proxy so later tests reach the address service again.
            Net.WebRequest.DefaultWebProxy = proxy
        End Try
    End Sub
End Class
