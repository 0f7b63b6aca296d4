' Handlers for a ribbon form that switch which panel fills the main area and load it with network
' details: the routing table, the workgroup and network computers, active TCP connections, DNS
' lookups and an OUI search in a local SQLite database, plus links to web pages. The shell-based
' views run cmd.exe with output redirected to a file under TEMP, wait a bounded time, then read
' that file while skipping its first three lines, tidy the text, show it in TusMac and copy it to
' the clipboard. Before each command, processOutput is reset and OutputHandler is attached to the
' process's standard output. Listing network computers runs procesohilo on the shared thread field
' mihilo, which a second click aborts instead of restarting. Most handlers discard exceptions, so
' a failure leaves the panels in whatever visibility state was already set.
Imports System.Data.SQLite
Imports System.IO
Imports System.Text
Imports System.Threading
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Net.Sockets

Partial Public Class Inicio
    Inherits System.Windows.Forms.RibbonForm

    ''' <summary>
    ''' Shows the routing table as text. The handler hides the grids, runs "route print" into a TEMP
    ''' file, reads the file back, reformats its columns with pipes and copies the result to the
    ''' clipboard.
    ''' </summary>
    Private Sub RibbonButton10_Click(sender As Object, e As EventArgs) Handles RibbonButton10.Click
        Try
            DataGridView1.Visible = False
            Megagrid.Visible = False
            TusMac.Visible = True
            PanelAcerca.Visible = False
            Dim prcRuta As New Process()
            processOutput = New StringBuilder
            Dim orden As String = "/C route print>ficherorutas.txt"
            Dim psi As New ProcessStartInfo()
            psi.WindowStyle = ProcessWindowStyle.Hidden
            With psi
                .WorkingDirectory = System.Environment.GetEnvironmentVariable("TEMP")
                .Verb = "runas"
                .FileName = "cmd.exe"
                .Arguments = orden
                .RedirectStandardOutput = True
                .RedirectStandardError = True
                .RedirectStandardInput = True
                .UseShellExecute = False
                .WindowStyle = ProcessWindowStyle.Hidden
                .CreateNoWindow = True
            End With
            prcRuta.StartInfo = psi
            AddHandler prcRuta.OutputDataReceived, AddressOf OutputHandler
            prcRuta.Start()
            prcRuta.BeginOutputReadLine()
            ' The wait lasts at most 3000 ms and then reading continues either way. If the command
            ' has not written the file by then, nothing is shown.
            prcRuta.WaitForExit(3000)
            TusMac.Text = ""
            Dim rutafichero As String = System.Environment.GetEnvironmentVariable("TEMP") & "\" & "ficherorutas.txt"
            If File.Exists(rutafichero) Then
                Dim objReader As StreamReader
                objReader = New StreamReader(rutafichero)
                Dim numerolinea As Integer
                numerolinea = 1
                Dim textoaremplazar As String = Nothing
                textoaremplazar = ":: ================================================ TABLA DE RUTAS ============================================= ::" & vbNewLine & vbNewLine
                Do While objReader.Peek() <> -1
                    If numerolinea >= 4 Then
                        textoaremplazar = textoaremplazar & objReader.ReadLine & vbNewLine & vbNewLine
                        textoaremplazar = Replace(textoaremplazar, "     ", "|")
                        textoaremplazar = Replace(textoaremplazar, "  ", "|")
                        textoaremplazar = Replace(textoaremplazar, "|||", "|")
                        textoaremplazar = Replace(textoaremplazar, "||||", "|")
                        textoaremplazar = Replace(textoaremplazar, "||", "|")
                        textoaremplazar = Replace(textoaremplazar, "}|", "}")
                        textoaremplazar = Replace(textoaremplazar, "|", "  |  ")
                        ' Every undecodable character is first turned into "ó". The replacements
                        ' that follow correct the known words where that single guess picks the
                        ' wrong vowel.
                        textoaremplazar = Replace(textoaremplazar, "�", "ó")
                        textoaremplazar = Replace(textoaremplazar, "especófico", "específico")
                        textoaremplazar = Replace(textoaremplazar, "fósica", "física")
                        textoaremplazar = Replace(textoaremplazar, "automótica", "automática")
                        textoaremplazar = Replace(textoaremplazar, "só", "sí")
                        textoaremplazar = Replace(textoaremplazar, "Móscara", "Máscara")
                        textoaremplazar = Replace(textoaremplazar, "hóbrido", "híbrido")
                        textoaremplazar = Replace(textoaremplazar, "Vónculo", "Vínculo")
                        textoaremplazar = Replace(textoaremplazar, "vónculo", "vínculo")
                        textoaremplazar = Replace(textoaremplazar, "Mótrica", "Métrica")
                    Else
                        objReader.ReadLine()
                    End If
                    numerolinea = numerolinea + 1
                Loop
                Lestado.Text = "Tabla de rutas del sistema. Se han copiado al portapapeles para su compartición."
                TusMac.Text = textoaremplazar
                objReader.Close()
                Clipboard.SetText(TusMac.Text)
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub RibbonTab2_PressedChanged(sender As Object, e As EventArgs) Handles RibbonTab2.PressedChanged

    End Sub

    ''' <summary>
    ''' When a browser executable is named, the URL is passed to it as an argument. If that start
    ''' throws, and also by default, the URL alone goes to Process.Start, which leaves the choice of
    ''' program to the system.
    ''' </summary>
    Private Sub NavigateWebURL(URL As String, Optional browser As String = "default")
        If browser <> "default" Then
            Try
                System.Diagnostics.Process.Start(browser, URL)
            Catch ex As Exception
                System.Diagnostics.Process.Start(URL)
            End Try
        Else
            System.Diagnostics.Process.Start(URL)
        End If
    End Sub

    ''' <summary>
    ''' Opens a donation page in the default handler. Failures are ignored.
    ''' </summary>
    Private Sub RibbonPanel23_Click(sender As Object, e As EventArgs) Handles RibbonPanel23.Click
        Try
            Dim myurl As String = "https://www.paypal.com/cgi-bin/webscr?cmd=_donations&business=YOUR_PAYPAL_BUSINESS_ID&lc=ES&item_name=Mejora%20de%20RememberME&currency_code=EUR&bn=PP-DonationsBF%3abtn_donateCC_LG%2egif%3aNonHosted"
            NavigateWebURL(myurl)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens an encyclopedia article on ARP.
    ''' </summary>
    Private Sub RibbonButton19_Click(sender As Object, e As EventArgs) Handles RibbonButton19.Click
        Try
            Dim myurl As String = "https://es.wikipedia.org/wiki/Protocolo_de_resoluci%C3%B3n_de_direcciones#:~:text=ARP%20est%C3%A1%20documentado%20en%20el,enlace%20trabaja%20con%20direcciones%20f%C3%ADsicas."
            NavigateWebURL(myurl)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens a reference page on ARP.
    ''' </summary>
    Private Sub RibbonButton20_Click(sender As Object, e As EventArgs) Handles RibbonButton20.Click
        Try
            Dim myurl As String = "https://tools.ietf.org/html/rfc826"
            NavigateWebURL(myurl)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Hover hint shown in the status label.
    ''' </summary>
    Private Sub RibbonButton24_MouseEnter(sender As Object, e As MouseEventArgs) Handles RibbonButton24.MouseEnter
        Lestado.Text = "Haga clic para ver las opciones generales de la aplicación."
    End Sub

    ''' <summary>
    ''' Opens a fixed web page. Errors are ignored.
    ''' </summary>
    Private Sub RibbonButton21_Click(sender As Object, e As EventArgs) Handles RibbonButton21.Click
        Try
            Dim myurl As String = "https://www.autor.example"
            NavigateWebURL(myurl)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Thread body started by RibbonButton4_Click on mihilo. It reads the workgroup through WMI,
    ''' runs "net view /all" into a TEMP file and appends that listing to TusMac.
    ''' </summary>
    Private Sub procesohilo()
        Try
            ' Removes any equiposred.txt left in the application folder before the lookup starts.
            If IO.File.Exists(Application.StartupPath + "\equiposred.txt") Then
                My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\equiposred.txt", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
            End If
            ' This writes to TusMac directly from the worker thread. It works only because
            ' RibbonButton4_Click turns off CheckForIllegalCrossThreadCalls before starting the
            ' thread. It also replaces the lines that handler wrote moments earlier.
            TusMac.Text = "Detectado... Grupo de trabajo " & vbNewLine
            Dim objWMIService = New System.Management.ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_ComputerSystem")

            Dim query As New System.Management.ObjectQuery("select * from Win32_ComputerSystem ")
            Dim equipos As New System.Management.ManagementObjectSearcher(query)
            Dim objSistema As System.Management.ManagementObject
            ' Each Win32_ComputerSystem instance adds its WorkGroup value as one line.
            For Each objSistema In objWMIService.Get()
                TusMac.Text = TusMac.Text & objSistema("WorkGroup") & vbNewLine
            Next

            ' A second searcher on the same WMI class adds one "Equipo" line for each instance,
            ' using the object's ToString text.
            For Each equipo As System.Management.ManagementBaseObject In equipos.Get()
                TusMac.Text = TusMac.Text & "Equipo " & equipo.ToString & vbNewLine
            Next
            Dim prcEquiposred As New Process()
            processOutput = New StringBuilder
            Dim orden As String = "/C net view /all>equiposred.txt"
            Dim psi As New ProcessStartInfo()

            TusMac.Text = TusMac.Text & vbNewLine & " ARP:W:N > Ejecutando acción, espere unos instantes o ejecute otra acción. "
            psi.WindowStyle = ProcessWindowStyle.Hidden
            With psi
                .WorkingDirectory = System.Environment.GetEnvironmentVariable("TEMP")
                .Verb = "runas"
                .FileName = "cmd.exe"
                .Arguments = orden
                .RedirectStandardOutput = True
                .RedirectStandardError = True
                .RedirectStandardInput = True
                .UseShellExecute = False
                .WindowStyle = ProcessWindowStyle.Hidden
                .CreateNoWindow = True
            End With
            prcEquiposred.StartInfo = psi
            AddHandler prcEquiposred.OutputDataReceived, AddressOf OutputHandler
            Application.DoEvents()
            prcEquiposred.Start()
            Application.DoEvents()
            prcEquiposred.BeginOutputReadLine()
            Application.DoEvents()
            ' The thread waits at most 7000 ms for net view, because enumerating the network can
            ' be slow. The file is read whether or not the command finished.
            prcEquiposred.WaitForExit(7000)
            Dim rutafichero As String = System.Environment.GetEnvironmentVariable("TEMP") & "\" & "equiposred.txt"
            If File.Exists(rutafichero) Then
                Dim objReader As StreamReader
                objReader = New StreamReader(rutafichero)
                Dim numerolinea As Integer
                numerolinea = 1
                Dim textoaremplazar As String = Nothing
                textoaremplazar = ":: ================================================ EQUIPOS EN LA RED ============================================= ::" & vbNewLine & vbNewLine
                Do While objReader.Peek() <> -1
                    ' As in the routing view, the first three lines are skipped.
                    If numerolinea >= 4 Then
                        textoaremplazar = textoaremplazar & objReader.ReadLine & vbNewLine & vbNewLine
                        ' Only the character and word repairs from the routing view apply here.
                        ' Runs of spaces are not turned into pipes, so the columns keep their
                        ' original spacing.
                        textoaremplazar = Replace(textoaremplazar, "�", "ó")
                        textoaremplazar = Replace(textoaremplazar, "especófico", "específico")
                        textoaremplazar = Replace(textoaremplazar, "fósica", "física")
                        textoaremplazar = Replace(textoaremplazar, "automótica", "automática")
                        textoaremplazar = Replace(textoaremplazar, "só", "sí")
                        textoaremplazar = Replace(textoaremplazar, "Móscara", "Máscara")
                        textoaremplazar = Replace(textoaremplazar, "hóbrido", "híbrido")
                        textoaremplazar = Replace(textoaremplazar, "Vónculo", "Vínculo")
                        textoaremplazar = Replace(textoaremplazar, "vónculo", "vínculo")
                        textoaremplazar = Replace(textoaremplazar, "Mótrica", "Métrica")
                    Else
                        objReader.ReadLine()
                    End If
                    numerolinea = numerolinea + 1
                Loop
                Lestado.Text = "Se han cargado los equipos en la red. Se han copiado al portapapeles para su compartición."
                ' The listing is appended below the workgroup lines instead of replacing them, and
                ' the whole box, those lines included, is copied.
                TusMac.Text = TusMac.Text & vbNewLine & textoaremplazar
                objReader.Close()
                Clipboard.SetText(TusMac.Text)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Starts or stops the background listing of network computers. Before the thread starts, it
    ''' fills TusMac with the workgroup and computer lines, which procesohilo then overwrites.
    ''' </summary>
    Private Sub RibbonButton4_Click(sender As Object, e As EventArgs) Handles RibbonButton4.Click
        Try
            TusMac.Text = ""
            Dim objWMIService = New System.Management.ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_ComputerSystem")

            Dim query As New System.Management.ObjectQuery("select * from Win32_ComputerSystem ")
            Dim equipos As New System.Management.ManagementObjectSearcher(query)
            Dim objSistema As System.Management.ManagementObject
            For Each objSistema In objWMIService.Get()
                TusMac.Text = TusMac.Text & objSistema("WorkGroup") & vbNewLine
            Next

            For Each equipo As System.Management.ManagementBaseObject In equipos.Get()
                TusMac.Text = TusMac.Text & "Equipo " & equipo.ToString & vbNewLine
            Next
            ' Turned off so that procesohilo can set TusMac.Text and read it from the worker
            ' thread.
            Control.CheckForIllegalCrossThreadCalls = False
            Panelgrid2.Visible = False
            DataGridView1.Visible = False
            Megagrid.Visible = False
            TusMac.Dock = DockStyle.Fill
            TusMac.Visible = True
            PanelAcerca.Visible = False
            DataGridView2.Visible = False
            ' mihilo must already hold a Thread object, because IsAlive is read before this
            ' handler assigns one. A click during a run aborts it, waits for it to end and returns
            ' without starting again, so the next click starts a fresh run.
            If mihilo.IsAlive Then
                mihilo.Abort()
                mihilo.Join()
                Return
            End If
            ' A thread starts only once, so each run gets a new one.
            If mihilo.IsAlive = False Then
                mihilo = New Threading.Thread(AddressOf procesohilo)
                ' SetApartmentState has to be called before Start. The clipboard copy at the end of
                ' procesohilo needs STA.
                mihilo.SetApartmentState(ApartmentState.STA)
                mihilo.Start()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first Win32_ComputerSystem instance, or Nothing when the query yields none.
    ''' </summary>
    Public Function objGetComputerSystem() As System.Management.ManagementObject
        Dim query As New System.Management.ObjectQuery("select * from Win32_ComputerSystem ")
        Dim equipos As New System.Management.ManagementObjectSearcher(query)
        For Each equipo As System.Management.ManagementBaseObject In equipos.Get
            Return equipo
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Reverse-resolves an address to a host name. A lookup error leaves the result as "".
    ''' </summary>
    Private Function GetComputerName(ByVal IP_Address As String) As String
        Dim sComputerName As String = ""
        Try
            Dim ipEntry As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(IP_Address)

            sComputerName = ipEntry.HostName

            ipEntry = Nothing

        Catch ex As Exception

        End Try

        If sComputerName = IP_Address Then
            sComputerName = ""
        End If

        Return sComputerName
    End Function

    ''' <summary>
    ''' Searches the MACs table for OUIs that contain the text in RporOUI. The rows are shown in
    ''' DataGridView1, and the status line reports the match count.
    ''' </summary>
    Private Sub RibbonButton15_Click(sender As Object, e As EventArgs) Handles RibbonButton15.Click
        Try
            DataGridView1.Visible = True
            TusMac.Visible = False
            Megagrid.Visible = False
            PanelAcerca.Visible = False
            PanelOpciones.Visible = False
            Dim da As New SQLiteDataAdapter
            Dim cmd As SQLiteCommand
            Dim dt As New DataTable
            Dim dr As SQLiteDataReader
            Dim count As Integer
            ' The database is data.db in the application folder. The shared sqlite_conn field is
            ' replaced with a new connection on every search.
            ruta = Application.StartupPath() & "\data.db"
            sqlite_conn = New SQLiteConnection("Data Source=" & ruta & ";Version=3;")
            sqlite_conn.Open()
            Dim consulta As String = "SELECT * FROM MACs WHERE OUI LIKE @oui;"
            cmd = New SQLiteCommand(consulta, sqlite_conn)
            ' The pattern wraps the input in "%" for a substring match, so an empty box gives
            ' "%%", which matches every row whose OUI is not null. The value is bound as a
            ' parameter, not spliced into the SQL.
            cmd.Parameters.AddWithValue("@oui", "%" & RporOUI.TextBoxText & "%")
            da.SelectCommand = cmd
            da.Fill(dt)
            DataGridView1.DataSource = dt
            dr = cmd.ExecuteReader
            dr.Close()
            DataGridView1.Visible = True

            ' The count comes from its own COUNT(*) query with the same pattern, not from the
            ' filled DataTable.
            Using cmd2 As SQLiteCommand = sqlite_conn.CreateCommand()
                cmd2.CommandText = "SELECT COUNT(*) FROM MACs WHERE oui LIKE @oui;"
                cmd2.Parameters.AddWithValue("@oui", "%" & RporOUI.TextBoxText & "%")
                count = Convert.ToInt32(cmd2.ExecuteScalar())  ' SACO EL CONTEO EXACTO
            End Using

            ' These lookups assume the MACs table has exactly these column names. If one is
            ' missing, an exception jumps to the empty Catch after the grid is already bound, so
            ' the status text is not updated.
            DataGridView1.Columns("oui").HeaderText = "OUI / MAC"
            DataGridView1.Columns("isPrivate").HeaderText = "PRIV."
            DataGridView1.Columns("Companyname").HeaderText = "FABRICANTE"
            DataGridView1.Columns("companyaddress").HeaderText = "DIRECCION"
            DataGridView1.Columns("countrycode").HeaderText = "COD. PAIS"
            DataGridView1.Columns("assignmentBlocksize").HeaderText = "BLOQUE ASIGNACION"
            DataGridView1.Columns("datecreated").HeaderText = "FECHA CREACION"
            DataGridView1.Columns("dateupdated").HeaderText = "FECHA ACTUALIZACION"
            DataGridView1.Columns("companyaddress").Width = 200
            DataGridView1.Columns("isPrivate").Width = 40
            DataGridView1.Columns("countrycode").Width = 50
            DataGridView1.Columns("Companyname").Width = 180
            DataGridView1.Columns("assignmentBlocksize").Width = 85
            ' The alternating row colour shows whether a filter was typed: steel blue when it was,
            ' azure when the box is empty.
            If RporOUI.TextBoxText <> "" Then
                DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.LightSteelBlue
            Else
                DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.Azure
            End If
            Lestado.Text = "Se han contabilizado en la búsqueda por OUI " & count & " en la base de datos mundial de OUIs"
            sqlite_conn.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the ARP results filtered by the text in Tarp.
    ''' </summary>
    Private Sub RibbonButton14_Click(sender As Object, e As EventArgs) Handles RibbonButton14.Click
        Try
            TusMac.Visible = False
            PanelAcerca.Visible = False
            ' With no criterion, the main grid comes back and the handler returns before any
            ' filtering.
            If Tarp.TextBoxText = "" Then
                Megagrid.Visible = True
                panelMain.Visible = True
                DataGridView2.Visible = False
                TusMac.Visible = False
                Lestado.Text = "No ha indicado ningún criterio para realizar la búsqueda."
                Panelgrid2.Visible = False
                Return
            End If
            ' After Aplicar_Filtro("MAC") runs, the filtered grid panel and DataGridView2 are
            ' shown in place of Megagrid.
            Call Aplicar_Filtro("MAC")
            TusMac.Visible = False
            Megagrid.Visible = False
            panelMain.Visible = True
            DataGridView2.Visible = True
            Panelgrid2.Visible = True
            Lestado.Text = "Se ha vuelto a mostrar los resultados de la tabla ARP"
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Switching to this tab shows only the about panel and hides every result view.
    ''' </summary>
    Private Sub RibbonTab3_ActiveChanged(sender As Object, e As EventArgs) Handles RibbonTab3.ActiveChanged
        TusMac.Visible = False
        DataGridView2.Visible = False
        Megagrid.Visible = False
        PanelAcerca.Visible = True
        Panelgrid2.Visible = False
        RichTextBox1.Visible = False
    End Sub

    ''' <summary>
    ''' Goes back from the filtered grid panel to the main grid.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Panelgrid2.Visible = False
        panelMain.Visible = True
        Megagrid.Visible = True
    End Sub

    ''' <summary>
    ''' Lists every active TCP connection at the moment of the click, one line each, and copies the
    ''' text to the clipboard.
    ''' </summary>
    Private Sub RibbonButton1_Click(sender As Object, e As EventArgs) Handles RibbonButton1.Click
        Try
            Panelgrid2.Visible = False
            TusMac.Text = vbNewLine & "-----------------------------------   ESTADO DE PUERTOS SENCILLO --------------------------------------" & vbNewLine
            DataGridView1.Visible = False
            Megagrid.Visible = False
            TusMac.Dock = DockStyle.Fill
            TusMac.Visible = True
            PanelAcerca.Visible = False
            DataGridView2.Visible = False
            Dim ipProperties As IPGlobalProperties = IPGlobalProperties.GetIPGlobalProperties()
            Dim connections As TcpConnectionInformation() = ipProperties.GetActiveTcpConnections()
            Dim c As TcpConnectionInformation
            For Each c In connections
                Dim sb As New StringBuilder
                sb.AppendFormat(" > Local:{0} a -> | Remoto: {1} |" & vbTab & "Estado: {2}{3}", _
                                c.LocalEndPoint, _
                                c.RemoteEndPoint, _
                                c.State, _
                                Environment.NewLine)
                TusMac.Text = TusMac.Text & vbNewLine & sb.ToString()
                ' The tab is stripped from the whole text after every append, so the state follows
                ' the pipe with no gap.
                TusMac.Text = Replace(TusMac.Text, vbTab, "")
            Next

            Lestado.Text = "Se han mostrado el estado de puertos correctamente. Actualizado " & Date.Now & ". Se ha copiado al portapapeles el resultado."
            Clipboard.SetText(TusMac.Text)
        Catch ex As Exception
            ' Unlike the other handlers, this one reports the error in a message box.
            MsgBox(Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Shows the options panel and hides every result view.
    ''' </summary>
    Private Sub RibbonOrbMenuItem11_Click(sender As Object, e As EventArgs) Handles RibbonOrbMenuItem11.Click
        Try
            PanelOpciones.Visible = True
            TusMac.Visible = False
            DataGridView2.Visible = False
            Megagrid.Visible = False
            PanelAcerca.Visible = False
            Panelgrid2.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)
        PanelOpciones.Visible = False
        Megagrid.Visible = True
    End Sub

    ''' <summary>
    ''' The ribbon button opens the same options panel as the orb menu item.
    ''' </summary>
    Private Sub RibbonButton24_Click(sender As Object, e As EventArgs) Handles RibbonButton24.Click
        RibbonOrbMenuItem11_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Returns the resolved host name. On any lookup error the return value is never assigned, so
    ''' the function returns Nothing.
    ''' </summary>
    Private Function nombrehost(ByVal ip As String) As String
        Dim ipEntry As IPHostEntry
        Try
            ipEntry = Dns.GetHostEntry(ip)
            nombrehost = ipEntry.HostName
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Resolves the name or address typed in Tdns and lists the host name and every address
    ''' returned.
    ''' </summary>
    Private Sub RibbonButton11_Click(sender As Object, e As EventArgs) Handles RibbonButton11.Click
        Try
            Dim sb As New StringBuilder
            sb.AppendFormat(vbNewLine & " Lookup: {0}{1}", Tdns.TextBoxText, vbNewLine)
            ' GetHostEntry accepts either a host name or an IP string. An unknown host or empty
            ' input throws, which skips to the empty Catch and leaves TusMac and the status text
            ' as they were.
            Dim host As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(Tdns.TextBoxText)
            sb.AppendFormat("  Hostname o nombre del host: {0}{1}", host.HostName, vbNewLine)
            Dim list As IPAddress() = host.AddressList
            Dim address As IPAddress
            ' Each address in AddressList adds one indented line.
            For Each address In list
                sb.AppendFormat("  Dirección IP: {0}{1}", address, vbNewLine)
            Next
            Lestado.Text = "Se ha ejecutado correctamente la orden."
            TusMac.Text = sb.ToString()
        Catch ex As Exception

        End Try
    End Sub
End Class
