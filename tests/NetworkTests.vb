Imports System.Net
Imports System.Net.Sockets

''' <summary>The network utilities.</summary>
Public Class NetworkTests

    ''' <summary>A window on the network tab, whose view is the text box.</summary>
    Private Shared Function OnNetworkTab() As inicio.Inicio
        ' Checking the view here makes every test that uses this helper fail at once if RibbonTab4
        ' stops showing TusMac, instead of failing later on a text mismatch.
        Dim f = Start()
        ClickTab(f, "RibbonTab4")
        Assert.Equal("TusMac", Shown(f))
        Return f
    End Function

    Private Shared Function Text(f As inicio.Inicio) As String
        ' Every network utility writes its output into TusMac's Text, so the tests read their
        ' results from there.
        Return C(f, "TusMac").Text
    End Function

    ''' <summary>
    ''' PeerFact skips this test unless INICIO_PEER is set. The adapter name, MAC and device path
    ''' below belong to that prepared network.
    ''' </summary>
    <PeerFact>
    Public Sub SystemMacsListEachAdapter()
        Using f = OnNetworkTab()
            C(f, "RibbonButton6").PerformClick()
            Assert.Contains("inicio0  |  inicio0  |  02-00-00-00-00-02  |   \Device\Tcpip_{inicio0}", Text(f))
            Assert.StartsWith("Se han encontrado 1 adaptador/es", C(f, "Lestado").Text)
            ' The listing is also copied to the clipboard, and its text must equal the view's.
            Assert.Equal(Text(f), Clipboard.GetText())
        End Using
    End Sub

    <PeerFact>
    Public Sub MyIpsListTheHostAndItsAddresses()
        Using f = OnNetworkTab()
            C(f, "RibbonButton7").PerformClick()
            Assert.StartsWith("Nombre del ordenador: " & Dns.GetHostName(), Text(f))
            Assert.Contains(vbNewLine & "198.51.100.2" & vbNewLine, Text(f))
            Assert.Contains(vbNewLine & "fe80::ff:fe00:2", Text(f))
        End Using
    End Sub

    <PeerFact>
    Public Sub IpconfigDetailShowsTheAdapterSettings()
        Using f = OnNetworkTab()
            C(f, "RibbonButton8").PerformClick()
            ' The ipconfig output is expected in Spanish, matching the labels "Dirección IPv4" and
            ' "Máscara de subred".
            Assert.StartsWith("-----------------------------|GENERADO CON ", Text(f))
            Assert.Contains("Dirección IPv4. . . . . . . . . . . . . . : 198.51.100.2(Preferido)", Text(f))
            Assert.Contains("Puerta de enlace predeterminada . . . . . : 198.51.100.1", Text(f))
            Assert.Contains("Máscara de subred . . . . . . . . . . . . : 255.255.255.0", Text(f))
        End Using
    End Sub

    <PeerFact>
    Public Sub PingTellsWhetherTheHostAnswers()
        Using f = OnNetworkTab()
            ' The peer must answer the ping and produce the success line and status text. A second
            ' address in the same /24 then exercises the failure branch.
            C(f, "Tping").TextBoxText = Peer
            C(f, "RibbonButton9").PerformClick()
            Assert.Contains("> Se ha establecido comunicación. La máquina destino responde.", Text(f))
            Assert.Equal("Se ha comunicado con la máquina correctamente con el sistema " & Peer, C(f, "Lestado").Text)
            C(f, "Tping").TextBoxText = "198.51.100.77"
            C(f, "RibbonButton9").PerformClick()
            Assert.Contains(" > NO se ha establecido comunicación", Text(f))
        End Using
    End Sub

    <PeerFact>
    Public Sub RouteTableShowsTheGateway()
        Using f = OnNetworkTab()
            C(f, "RibbonButton10").PerformClick()
            Assert.StartsWith(":: ================================================ TABLA DE RUTAS", Text(f))
            Assert.Contains("0.0.0.0  |  0.0.0.0  |  198.51.100.1  |  198.51.100.2", Text(f))
        End Using
    End Sub

    <PeerFact>
    Public Sub DnsLookupGivesNameAndAddresses()
        Using f = OnNetworkTab()
            ' The name peer.inicio must resolve to the peer's address on the test network.
            C(f, "Tdns").TextBoxText = "peer.inicio"
            C(f, "RibbonButton11").PerformClick()
            Assert.Contains("Hostname o nombre del host: peer.inicio", Text(f))
            Assert.Contains("Dirección IP: " & Peer, Text(f))
        End Using
    End Sub

    <PeerFact>
    Public Sub TraceRouteShowsTheHops()
        Using f = OnNetworkTab()
            C(f, "Ttrace").TextBoxText = Peer
            ' Assert.Empty requires the trace to show no message box. Any box would be answered
            ' with Cancel and its text collected, which fails the assertion.
            Assert.Empty(Answering(Sub() C(f, "RibbonButton12").PerformClick()))
            Assert.StartsWith(":: ================================================ RUTAS EN LA RED", Text(f))
            Assert.Contains(Peer, Text(f))
            Assert.Contains("Traza completa.", Text(f))
        End Using
    End Sub

    <PeerFact>
    Public Sub NetworkComputersShowThisOneAndNamedNeighbours()
        Using f = OnNetworkTab()
            ' The scan runs twice on one form, so a second click must give the same listing.
            For Each time In {1, 2}
                C(f, "RibbonButton4").PerformClick()
                Dim worker As Threading.Thread = C(f, "mihilo")
                Assert.True(worker.IsAlive)
                worker.Join()
                Dim lines = Text(f).Split({vbNewLine}, StringSplitOptions.None)
                Assert.Equal("Detectado... Grupo de trabajo ", lines(0))
                Assert.Equal("Equipo \\" & Environment.MachineName & "\root\cimv2:Win32_ComputerSystem.Name=" & Environment.MachineName, lines(2))
                Assert.Contains(":: ================================================ EQUIPOS EN LA RED", Text(f))
                Assert.Contains("\\PEER", Text(f))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' This uses only loopback, so it is a plain Fact and needs no prepared network.
    ''' </summary>
    <Fact>
    Public Sub TcpConnectionsListAnOpenOne()
        ' Port 0 lets the system choose a free port, which is read back from LocalEndpoint.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Using f = OnNetworkTab()
            Dim port = CType(listener.LocalEndpoint, IPEndPoint).Port
            ' The TcpClient constructor connects, so AcceptTcpClient returns at once and both ends
            ' are Established before RibbonButton1 lists connections.
            Using client As New TcpClient("127.0.0.1", port), server = listener.AcceptTcpClient()
                C(f, "RibbonButton1").PerformClick()
                Dim local = client.Client.LocalEndPoint.ToString()
                ' Each loopback connection appears twice, once from each end. The client's local
                ' endpoint carries the port the system picked for it.
                Assert.Contains(" > Local:" & local & " a -> | Remoto: 127.0.0.1:" & port & " |Estado: Established", Text(f))
                Assert.Contains(" > Local:127.0.0.1:" & port & " a -> | Remoto: " & local & " |Estado: Established", Text(f))
            End Using
        End Using
        listener.Stop()
    End Sub
End Class
