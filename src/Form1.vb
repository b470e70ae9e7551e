''' <summary>
''' A form that starts the game in one of several network modes and remembers the player's choices
''' between runs. Load reads a player name, a remote IP and three on/off flags from a per-user
''' registry key, and FormClosing writes them back. Button1_Click finds the local address (and, for
''' a globe game, the external address), then passes the radio-button choices as codes to
''' launch_pop. launch_pop builds the command line and starts one of two executables from the game's
''' install folder.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Each flag is stored as 1 or 0 for its first radio button only (Hard, host, globe). Load
    ''' rebuilds the partner buttons (soft, join, lan) from a 0, so each pair must stay mutually
    ''' exclusive.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CytaFen\Populous IP", "Name", TextBox1.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CytaFen\Populous IP", "IP", MaskedTextBox1.Text)
        If Hard.Checked = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CytaFen\Populous IP", "Hard", 1)
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CytaFen\Populous IP", "Hard", 0)
        End If
        If host.Checked = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CytaFen\Populous IP", "Host", 1)
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CytaFen\Populous IP", "Host", 0)
        End If
        If globe.Checked = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CytaFen\Populous IP", "Globe", 1)
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CytaFen\Populous IP", "Globe", 0)
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These defaults apply when a value is missing: hardware, host, globe, and the placeholder
        ' texts "Name" and "IP". The key is made first, as GetValue gives Nothing for a missing key.
        My.Computer.Registry.CurrentUser.CreateSubKey("Software\CytaFen\Populous IP").Close()
        Dim storedHard = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CytaFen\Populous IP", "Hard", 1)
        Dim storedName, storedIP, storedHost, storedGlobe
        storedName = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CytaFen\Populous IP", "Name", "Name")
        storedIP = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CytaFen\Populous IP", "IP", "IP")
        storedHost = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CytaFen\Populous IP", "Host", 1)
        storedGlobe = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CytaFen\Populous IP", "Globe", 1)
        TextBox1.Text = storedName
        MaskedTextBox1.Text = storedIP
        ' Any stored value other than 1 selects the second button of the pair, not only 0.
        If storedHost = 1 Then
            host.Checked = True
        Else
            join.Checked = True
        End If
        If storedGlobe = 1 Then
            globe.Checked = True
        Else
            lan.Checked = True
        End If
        If storedHard = 1 Then
            Hard.Checked = True
        Else
            soft.Checked = True
        End If

    End Sub

    Sub launch_pop(ByVal name, ByVal ip, ByVal localip, ByVal extip, ByVal join_host, ByVal lan, ByVal pop)
        ' With no InstallPath value, path is empty and the executable path becomes "\D3DPopTB.exe"
        ' or "\PopTB.exe".
        Dim path = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Bullfrog Productions Ltd\Populous: The Beginning", "InstallPath", "")
        Dim SoftLanProcess As SelreliaProcess
        Dim HardLanProcess As SelreliaProcess
        Dim SoftGlobeProcess As SelreliaProcess
        Dim HardGlobeProcess As SelreliaProcess
        If pop = 1 Then
            If lan = 0 Then
                HardGlobeProcess = New SelreliaProcess(Process.Start(path & "\D3DPopTB.exe", "/n" & name & " /" & join_host & " tcp " & ip & "/boundip " & localip & " /externip " & extip & " /allres"))
            ElseIf lan = 1 Then
                HardLanProcess = New SelreliaProcess(Process.Start(path & "\D3DPopTB.exe", "/n" & name & " /" & join_host & " tcp " & ip & "/boundip " & localip & " /allres"))
            End If
        ElseIf pop = 0 Then
            If lan = 0 Then
                SoftGlobeProcess = New SelreliaProcess(Process.Start(path & "\PopTB.exe", "/n" & name & " /" & join_host & " tcp " & ip & "/boundip " & localip & " /externip " & extip & " /allres"))
            ElseIf lan = 1 Then
                SoftLanProcess = New SelreliaProcess(Process.Start(path & "\PopTB.exe", "/n" & name & " /" & join_host & " tcp " & ip & "/boundip " & localip & " /allres"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps its value between clicks and is only refreshed for globe games. LAN launches pass it,
    ''' but launch_pop leaves it out when lan is 1.
    ''' </summary>
    Dim external_ip
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim Url As String = "http://whatismyip.com/automation/n09230945.asp"
        ' Only a game on the globe needs the external address; a LAN game starts without asking.
        If globe.Checked = True Then
            Dim hwrqst As Net.HttpWebRequest = Net.HttpWebRequest.Create(Url)
            Dim myHttpWebResponse As Net.HttpWebResponse = hwrqst.GetResponse()
            Dim strm As IO.Stream = myHttpWebResponse.GetResponseStream()
            Dim sr As New IO.StreamReader(strm)
            ' The whole response body is used as the external address. If the request fails, the
            ' exception leaves this handler before any game starts.
            external_ip = sr.ReadToEnd()
            myHttpWebResponse.Close()
        End If
        ' The first address in the local host's DNS entry becomes the bound IP. An empty address
        ' list makes GetValue(0) throw before any game starts.
        Dim ip As System.Net.IPHostEntry = System.Net.Dns.GetHostByName(System.Net.Dns.GetHostName())
        If globe.Checked = True Then
            ' The radio buttons map to launch_pop codes: host/join become "h"/"j", globe/lan
            ' become lan 0/1, and Hard/soft become pop 1/0. A globe host passes an empty ip, so
            ' the command reads "tcp /boundip". Every other case passes the masked text plus a
            ' space.
            If host.Checked = True Then
                If Hard.Checked = True Then
                    launch_pop(TextBox1.Text, "", ip.AddressList.GetValue(0).ToString(), external_ip, "h", 0, 1)
                ElseIf soft.Checked = True Then
                    launch_pop(TextBox1.Text, "", ip.AddressList.GetValue(0).ToString(), external_ip, "h", 0, 0)
                End If
            ElseIf join.Checked = True Then
                If Hard.Checked = True Then
                    launch_pop(TextBox1.Text, MaskedTextBox1.Text & " ", ip.AddressList.GetValue(0).ToString(), external_ip, "j", 0, 1)
                ElseIf soft.Checked = True Then
                    launch_pop(TextBox1.Text, MaskedTextBox1.Text & " ", ip.AddressList.GetValue(0).ToString(), external_ip, "j", 0, 0)
                End If
            End If
        ElseIf lan.Checked = True Then
            If host.Checked = True Then
                If Hard.Checked = True Then
                    launch_pop(TextBox1.Text, MaskedTextBox1.Text & " ", ip.AddressList.GetValue(0).ToString(), external_ip, "h", 1, 1)
                ElseIf soft.Checked = True Then
                    launch_pop(TextBox1.Text, MaskedTextBox1.Text & " ", ip.AddressList.GetValue(0).ToString(), external_ip, "h", 1, 0)
                End If
            ElseIf join.Checked = True Then
                If Hard.Checked = True Then
                    launch_pop(TextBox1.Text, MaskedTextBox1.Text & " ", ip.AddressList.GetValue(0).ToString(), external_ip, "j", 1, 1)
                ElseIf soft.Checked = True Then
                    launch_pop(TextBox1.Text, MaskedTextBox1.Text & " ", ip.AddressList.GetValue(0).ToString(), external_ip, "j", 1, 0)
                End If
            End If
        End If
    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The link text itself is handed to the shell, which opens it with its default handler.
        Process.Start(LinkLabel1.Text)
    End Sub
End Class
