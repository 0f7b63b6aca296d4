' These are event handlers of the main ribbon form. They gather network details of the local
' machine and show them in shared controls: Megagrid, DataGridView2, the TusMac text box and the
' Lestado status label. Several handlers start a hidden cmd.exe with TEMP as its working
' directory, so a shell redirection lands there. They wait up to three seconds, read the file
' back, turn runs of spaces into pipe separators and copy the text to the clipboard. Each view
' switch toggles Visible on the same set of panels, and the shared ingles flag picks Spanish or
' English text. Many handlers have an empty Catch, so a failure there shows nothing to the user.
Imports System.ComponentModel
Imports System.Management
Imports System.Net
Imports System.Threading
Imports System.Windows.Forms.Ribbon
Imports NET.MegaGrid  'Importación del componente Megagrid
Imports System.Drawing 'Para los estilos grid
Imports System.Data.OleDb

Imports System.IO  ' Opciones de I/O

Imports System.Data.SQLite


Partial Public Class Inicio
    Inherits System.Windows.Forms.RibbonForm

    ''' <summary>
    ''' Loads the ARP table view. CrearFicheroMacs and preparafichero run first because
    ''' FicheroCargar.txt in TEMP must exist before it is read. The file is then read twice: once
    ''' into Megagrid and once into a DataTable bound to DataGridView2 and BindingSource1. When
    ''' CGuardarEnBase is checked, every bound grid row is also inserted into historicoARP. Any
    ''' exception, such as a missing file or a malformed line, goes to the Catch, and Finally closes
    ''' sqlite_conn2.
    ''' </summary>
    Private Sub ribbonOrbMenuItem1_Click(sender As Object, e As EventArgs) Handles ribbonOrbMenuItem1.Click


        Try
            DataGridView2.Visible = False
            TusMac.Visible = False
            PanelAcerca.Visible = False

            CrearFicheroMacs()
            preparafichero()

            Dim fichero As String = Environment.GetEnvironmentVariable("TEMP") & "\FicheroCargar.txt"

            DataGridView1.Visible = False
            Megagrid.Visible = True

            Dim file_name As String
            file_name = System.AppDomain.CurrentDomain.BaseDirectory
            ' Because fichero is already rooted at TEMP, Path.Combine ignores the base directory
            ' and returns fichero, so file_name ends up as fichero, only normalized by
            ' GetFullPath.
            file_name = Path.GetFullPath(Path.Combine(file_name, fichero)) 'Crea la ruta absoluta en formato x:\bla\bla().
            Dim lines() As String
            lines = File.ReadAllLines(file_name)

            Dim line As String
            Dim fila As Integer = 0

            'Crear un ArrayList of Rows.
            Dim arrRows As New System.Collections.ArrayList  'ArrayList de Filas
            Dim currentROW As Row
            Dim s() As String ' Array de Celdas
            For Each line In lines
                ' fila starts at 0 and only grows, so every line, the first included, becomes a
                ' Row; after the loop fila equals the line count, e.g. 5 for a five-line file.
                If fila >= 0 Then
                    ' Split keeps empty fields, so "a||b" yields three cells, the middle one
                    ' empty, and a field's position in the line is its column index.
                    s = line.Split("|"c)
                    currentROW = New Row
                    currentROW.CellsArr = s    'Array de Celdas dentro de la fila
                    arrRows.Add(currentROW)
                End If
                fila += 1
            Next

            'Con El array SET de tamaños de filas y columnas.-
            Megagrid.RowsCount = fila
            ' RowsCount is assigned just before this call, and rows and cells are configured only
            ' after it, so the grid works with the line count from the start.
            Megagrid.ConfigureAllGrids()

            ' MaxTag is shared form state; it restarts at 2000 on each load and gains one per row,
            ' so a five-line file leaves it at 2005.
            MaxTag = 2000

            'Ahora debe leer la matriz "Cells" columna a columna y configurar las celdas.-
            For indiceFila As Integer = 0 To arrRows.Count - 1
                Dim r As Row = CType(arrRows(indiceFila), Row)
                Megagrid.ConfigureRow(-1, indiceFila, 2000, False)
                MaxTag = MaxTag + 1
                Dim celdas() As String = r.CellsArr
                For indiceCelda As Integer = 0 To celdas.Length - 1
                    Dim c As String = celdas(indiceCelda)
                    c = c.Trim()
                    Megagrid.ConfigureCellText(-1, -1, indiceFila, indiceCelda, c, False, "", False, "", False, "", False, 1, 1, -1)
                Next
            Next



            ' Clears columns left by the previous binding, whose headers may be in the other
            ' language, before the new table is bound.
            DataGridView2.Columns.Clear()

            'Genera el origen de datos para Bind
            Dim dtTable As New DataTable

            ' Definir las columnas de la tabla según el idioma.
            If Not ingles Then
                ' Both languages define seven text columns in the same order, so only the headers
                ' change. The insert below reads cells by index 0 to 6 and relies on this order.
                dtTable.Columns.Add("INTERFAZ", Type.GetType("System.String"))
                dtTable.Columns.Add("ADAP", Type.GetType("System.String"))
                dtTable.Columns.Add("DIRECCION", Type.GetType("System.String"))

                dtTable.Columns.Add("MAC", Type.GetType("System.String"))
                dtTable.Columns.Add("TIPO", Type.GetType("System.String"))
                dtTable.Columns.Add("FABRICANTE", Type.GetType("System.String"))
                dtTable.Columns.Add("PAIS", Type.GetType("System.String"))
            Else
                dtTable.Columns.Add("INTERFACE", Type.GetType("System.String"))
                dtTable.Columns.Add("ADAP", Type.GetType("System.String"))
                dtTable.Columns.Add("ADDRESS", Type.GetType("System.String")) 'DIRECTION

                dtTable.Columns.Add("MAC", Type.GetType("System.String"))
                dtTable.Columns.Add("TYPE", Type.GetType("System.String"))
                dtTable.Columns.Add("COMPANY", Type.GetType("System.String"))
                dtTable.Columns.Add("COUNTRY", Type.GetType("System.String"))

            End If


            Megagrid.Visible = True

            Dim num As Integer = 1
            ' Re-reads the same TEMP file. Each line becomes one DataTable row, and a line with
            ' more than seven fields makes Rows.Add throw, which the Catch reports.
            Using sr As StreamReader = New StreamReader(fichero) 'leer el fichero procesado con el formato de nuestra elección.-
                While (sr.Peek() <> -1)
                    Dim tline As String = sr.ReadLine()
                    Dim s2() As String
                    s2 = tline.Split("|"c)

                    ' The first five lines also fill R1, R2, r3, r4 and r5 with their fourth
                    ' field, the MAC column. A line with fewer than four fields throws
                    ' IndexOutOfRangeException here.
                    If num = 1 Then R1.Text = s2(3) 'direcciones
                    If num = 2 Then R2.Text = s2(3)
                    If num = 3 Then r3.Text = s2(3)
                    If num = 4 Then r4.Text = s2(3)
                    If num = 5 Then r5.Text = s2(3)

                    ' Each field goes to its column. An interface line has six fields, so its
                    ' PAIS/COUNTRY is left DBNull.
                    dtTable.Rows.Add(s2)
                    num = num + 1
                End While
            End Using

            DataGridView2.DataSource = dtTable

            ' RemoveFilter drops any filter left on BindingSource1 from earlier data before the
            ' new table is attached, so every row is visible again.
            BindingSource1.RemoveFilter()
            BindingSource1.DataSource = dtTable


            'Bucle entre los datos del DataGridView insertándolos en la tabla historicoARP de SQLite.

            If CGuardarEnBase.Checked Then

                Dim miinsert As String = ""
                ruta = Application.StartupPath & "\data.db"

                ' Both shared connections are closed first, so only the fresh sqlite_conn2 holds
                ' data.db while inserting. sqlite_conn is not reopened.
                If Not IsNothing(sqlite_conn) Then ' Cerrando conexión a SQLITE previa si hubiera alguna.
                    sqlite_conn.Close()
                End If

                If Not IsNothing(sqlite_conn2) Then ' Cerrando conexión a SQLITE previa si hubiera alguna.
                    sqlite_conn2.Close()
                End If

                sqlite_conn2 = New SQLiteConnection("Data Source=" & ruta & ";Version=3;")
                Dim registros_insertados As Integer = 0

                sqlite_conn2.Open()

                ' Rows come from the bound grid, not from dtTable. Each row is one INSERT with its
                ' own command and no explicit transaction, so an error midway keeps the rows
                ' already written.
                For Each dgvrow As DataGridViewRow In DataGridView2.Rows

                    miinsert = "INSERT INTO historicoARP (Interfaz,adap,direccion,mac,tipo,fabricante,pais,fecha) " & "VALUES(@interfaz,@adap,@direccion,@mac,@tipo,@fabricante,@pais,@fecha);"
                    Using cmd As New SQLiteCommand(miinsert, sqlite_conn2)
                        ' Convert.ToString turns a DBNull cell, such as a missing PAIS, into an
                        ' empty string, so each column receives text rather than NULL.
                        cmd.Parameters.AddWithValue("@interfaz", Convert.ToString(dgvrow.Cells(0).Value))
                        cmd.Parameters.AddWithValue("@adap", Convert.ToString(dgvrow.Cells(1).Value))
                        cmd.Parameters.AddWithValue("@direccion", Convert.ToString(dgvrow.Cells(2).Value))
                        cmd.Parameters.AddWithValue("@mac", Convert.ToString(dgvrow.Cells(3).Value))
                        cmd.Parameters.AddWithValue("@tipo", Convert.ToString(dgvrow.Cells(4).Value))
                        cmd.Parameters.AddWithValue("@fabricante", Convert.ToString(dgvrow.Cells(5).Value))
                        cmd.Parameters.AddWithValue("@pais", Convert.ToString(dgvrow.Cells(6).Value))
                        ' The date is taken for each row, so rows of one load can differ by the
                        ' time the loop takes; CStr formats it with the current culture.
                        cmd.Parameters.AddWithValue("@fecha", CStr(DateTime.Now))
                        cmd.ExecuteNonQuery()
                    End Using
                    ' Counts executed inserts for the status line, so a six-row grid reports 6.
                    registros_insertados = registros_insertados + 1

                Next

                If Not ingles Then
                    Lestado.Text = "Se ha procedido a guardar " & registros_insertados & " registros en la tabla HistoricoARP de la base SQLlite " & ruta & " . Ahora :" & DateTime.Now
                Else
                    Lestado.Text = "We have proceeded to save " & registros_insertados & " records in the HistoricoARP table of the SQLlite database " & ruta & " . Right now :" & DateTime.Now
                End If

            End If

        Catch ex As Exception
            ' Err.Description is filled from the caught exception, so the box shows its message.
            MsgBox(Err.Description)
        Finally
            If Not IsNothing(sqlite_conn2) Then
                sqlite_conn2.Close() 'Destruyendo la conexión para evitar errores.-
            End If
        End Try




    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Shows the local adapters' MAC addresses in TusMac. The working directory is TEMP so that
    ''' cmd's redirection writes ficheromac.txt into the same folder the file is read from below.
    ''' </summary>
    Private Sub RibbonButton6_Click(sender As Object, e As EventArgs) Handles RibbonButton6.Click
        'Ejecutar GETMAC.EXE para extraer las direcciones MAC de las tarjetas del sistema y generar el fichero ficheromac.txt

        Try
            DataGridView1.Visible = False
            Megagrid.Visible = False
            TusMac.Visible = True
            PanelAcerca.Visible = False

            Dim proc As Process = New System.Diagnostics.Process

            ' processOutput is shared form state, replaced by a fresh builder before each run.
            processOutput = New System.Text.StringBuilder

            ' CMD opciones. /A:  = /C Ejecuta y cierra; o /K ejecuta y deja abierto el CMD.-
            Dim Pstartinfo As ProcessStartInfo
            Pstartinfo = New ProcessStartInfo
            ' The ">" is a cmd redirection, so getmac's output goes to the file, and the file is
            ' what gets parsed; little reaches the redirected stdout stream.
            Dim argument As String = "/C " & "getmac.exe" & " " & "/v" & ">ficheromac.txt"
            Pstartinfo.WindowStyle = ProcessWindowStyle.Hidden

            With Pstartinfo
                .WorkingDirectory = Environment.GetEnvironmentVariable("TEMP")
                .Verb = "runas"
                .FileName = "cmd.exe"
                .Arguments = argument

                .RedirectStandardOutput = True
                .RedirectStandardError = True
                .RedirectStandardInput = True
                .UseShellExecute = False
                .WindowStyle = ProcessWindowStyle.Hidden
                .CreateNoWindow = True

            End With

            proc.StartInfo = Pstartinfo

            AddHandler proc.OutputDataReceived, AddressOf OutputHandler

            proc.Start()
            proc.BeginOutputReadLine()

            ' The wait lasts at most three seconds; if getmac is slower, the file read next may be
            ' missing or incomplete.
            proc.WaitForExit(3000)

            Dim fichero As String = Environment.GetEnvironmentVariable("TEMP") & "\ficheromac.txt"


            If System.IO.File.Exists(fichero) = True Then

                Dim objReader As New IO.StreamReader(fichero)
                Dim linea As Integer = 1

                Dim RECOGER As String = vbNewLine & "Nombre | Adaptador | Dirección Física | Nombre del transporte." & vbNewLine & "-------------------------------------------------------------------------------------------------------------" & vbNewLine 'cabecera del fichero

                Do While objReader.Peek() <> -1
                    If linea >= 4 Then

                        RECOGER = RECOGER & objReader.ReadLine() & vbNewLine & vbNewLine

                        ' These replacements run on the whole accumulated text each time. Runs of
                        ' spaces become single pipes, so "a  b" turns into "a|b" and the last step
                        ' makes it "a  |  b". Text already spaced that way comes back unchanged in
                        ' the next pass, since "  |  " becomes "|||", then "|", then "  |  "
                        ' again.
                        RECOGER = Replace(RECOGER, "     ", "|")
                        RECOGER = Replace(RECOGER, "  ", "|")
                        RECOGER = Replace(RECOGER, "|||", "|")
                        RECOGER = Replace(RECOGER, "||||", "|")
                        RECOGER = Replace(RECOGER, "||", "|")
                        RECOGER = Replace(RECOGER, "}|", "}") 'PARA QUE NO FALLE EN LOS GUIONES MEDIOS


                        RECOGER = Replace(RECOGER, "|", "  |  ")

                    Else
                        'cabecera del fichero.
                        objReader.ReadLine()
                    End If

                    linea = linea + 1
                Loop

                ' After the loop linea is the line count plus one, so linea - 4 is the number of
                ' kept lines: a seven-line file gives 8 - 4 = 4.
                Lestado.Text = "Se han encontrado " & CStr(linea - 4) & " adaptador/es con sus respectivas MAC en el sistema. Se han copiado al portapapeles para su compartición."

                TusMac.Text = RECOGER
                objReader.Close()

                'Sistema de copypaste.
                Clipboard.SetText(TusMac.Text)
            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' About view: shows PanelAcerca, hides the other content views and writes a credits line to
    ''' Lestado in the current language.
    ''' </summary>
    Private Sub ribbonOrbMenuItem2_Click(sender As Object, e As EventArgs) Handles ribbonOrbMenuItem2.Click
        PanelAcerca.Visible = True
        RichTextBox1.Visible = False
        Megagrid.Visible = False
        DataGridView1.Visible = False
        TusMac.Visible = False

        If Not ingles Then
            Lestado.Text = "Desarrollado por Juan Ejemplo - contacto@desarrollador.example. Cosulta la web www.desarrollador.example para nuevas actualizaciones."
        Else
            Lestado.Text = "Developed by Juan Ejemplo - contacto@desarrollador.example. Check the website www.desarrollador.example for new updates."
        End If

    End Sub

    ''' <summary>
    ''' Activating this tab hides every content panel and leaves TusMac docked to fill the area,
    ''' ready for the text written by the MAC, IP, ipconfig and ping handlers.
    ''' </summary>
    Private Sub RibbonTab4_ActiveChanged(sender As Object, e As EventArgs) Handles RibbonTab4.ActiveChanged

        PanelAcerca.Visible = False
        DataGridView2.Visible = False
        DataGridView1.Visible = False 'Tabla de resultados OLD
        Panelgrid2.Visible = False
        PanelOpciones.Visible = False
        RichTextBox1.Visible = False

        Megagrid.Visible = False

        PanelAcerca.Dock = DockStyle.Fill
        DataGridView1.Visible = False
        TusMac.Dock = DockStyle.Fill
        TusMac.Visible = True

    End Sub

    Private Sub RibbonTab2_MouseEnter(sender As Object, e As MouseEventArgs) Handles RibbonTab2.MouseEnter
    End Sub

    ''' <summary>
    ''' Returns to the Megagrid view in panelMain, hiding the text box, the about panel and
    ''' DataGridView2.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click 'Comenzar.

        PanelAcerca.Visible = False
        TusMac.Visible = False
        panelMain.Visible = True
        Megagrid.Visible = True
        DataGridView2.Visible = False
    End Sub

    ''' <summary>
    ''' Only OK closes the form; Cancel leaves everything as it was.
    ''' </summary>
    Private Sub ribbonOrbMenuItem3_Click(sender As Object, e As EventArgs) Handles ribbonOrbMenuItem3.Click
        'Botón salir ó exit.
        Try

            Dim Resultado As MsgBoxResult

            If Not ingles Then
                Resultado = MsgBox("¿ Desea realmente salir?." & vbNewLine & "Recuerde, si el software la ha gustado colabore con el autor. Gracias.", MsgBoxStyle.OkCancel, "Confirmación ARPW:N")
            Else
                Resultado = MsgBox(" Do you really want to go out?" & vbNewLine & "Remember, if you liked the software, collaborate with the author. Thank you.", MsgBoxStyle.OkCancel, "ARPW:N Confirmation")
            End If

            If Resultado = MsgBoxResult.Ok Then
                Me.Close()
            Else
                'Fue cancelar
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lists the host name and each address returned by LocalIPs in TusMac, one per line, then
    ''' copies that text to the clipboard.
    ''' </summary>
    Private Sub RibbonButton7_Click(sender As Object, e As EventArgs) Handles RibbonButton7.Click
        'Mostar mis IP's.

        Dim Namecomputer = Dns.GetHostName
        Dim IP = CType(Dns.GetHostByName(Namecomputer).AddressList.GetValue(0), System.Net.IPAddress).ToString


        Try
            If Not ingles Then
                TusMac.Text = "Nombre del ordenador: " & Namecomputer & vbNewLine & vbNewLine & "IPs locales detectadas:  ------------------------" & vbNewLine
            Else
                TusMac.Text = "Computer Name: " & Namecomputer & vbNewLine & vbNewLine & "Local IPs located:  ------------------------" & vbNewLine
            End If

            'Local IP Info
            'Function Call.
            Dim dire As String() = LocalIPs()

            Dim direccion As String
            For Each direccion In dire
                TusMac.Text = TusMac.Text & direccion & vbNewLine
            Next

            If Not ingles Then
                Lestado.Text = "Se ha copiado al portapapeles el contenido de tus ips locales."
            Else
                Lestado.Text = "The content of your local ips has been copied to the clipboard."
            End If

            'Sistema de copypaste.
            Clipboard.SetText(TusMac.Text)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Queries WMI for adapters with IP enabled and joins their IPAddress values into one
    ''' comma-separated string without repeats, then splits it. With no such adapter the string
    ''' stays empty and Split returns one empty entry, so the caller prints a single blank line.
    ''' </summary>
    Public Function LocalIPs() As String()
        ' Extracción por WMI de las IPs del sistema.
        Dim objWMIService = GetObject("winmgmts:{impersonationLevel=impersonate}!\\.\root\cimv2")
        Dim items = objWMIService.ExecQuery("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE IPEnabled = True")
        Dim computerAddresses = ""
        Dim ip = ""
        For Each item In items
            For Each ip In item.IPAddress
                If (("," & computerAddresses & ",").IndexOf("," & ip & ",") < 0) Then
                    If (computerAddresses <> "") Then
                        computerAddresses += ","
                    End If
                    computerAddresses += ip
                End If
            Next
        Next
        Return computerAddresses.Split(","c)
    End Function

    ''' <summary>
    ''' Shows ipconfig /all in TusMac the same way as the MAC view. cmd writes the output to
    ''' ficheroconfig.txt in TEMP, the file is read back, spaces are collapsed to pipes and the text
    ''' goes to the clipboard.
    ''' </summary>
    Private Sub RibbonPanel13_Click(sender As Object, e As EventArgs) Handles RibbonPanel13.Click
        'Muestra IPCONFIG /ALL del sistema.-
        Try

            DataGridView1.Visible = False
            Megagrid.Visible = False
            TusMac.Visible = True
            PanelAcerca.Visible = False

            Dim proc As Process = New System.Diagnostics.Process

            processOutput = New System.Text.StringBuilder

            ' CMD opciones. /A:  = /C Ejecuta y cierra; o /K ejecuta y deja abierto el CMD.-
            Dim Pstartinfo As ProcessStartInfo
            Pstartinfo = New ProcessStartInfo
            ' chcp 65001 sets cmd's code page to UTF-8 before ipconfig runs in the same shell. The
            ' StreamReader below decodes with its default, UTF-8.
            Dim argument As String = "/C " & "chcp 65001 & ipconfig.exe" & " " & "/all" & ">ficheroconfig.txt"
            Pstartinfo.WindowStyle = ProcessWindowStyle.Hidden

            With Pstartinfo
                .WorkingDirectory = Environment.GetEnvironmentVariable("TEMP")
                .Verb = "runas"
                .FileName = "cmd.exe"
                .Arguments = argument

                .RedirectStandardOutput = True
                .RedirectStandardError = True
                .RedirectStandardInput = True
                .UseShellExecute = False
                .WindowStyle = ProcessWindowStyle.Hidden
                .CreateNoWindow = True

            End With

            proc.StartInfo = Pstartinfo

            AddHandler proc.OutputDataReceived, AddressOf OutputHandler

            proc.Start()
            proc.BeginOutputReadLine()

            proc.WaitForExit(3000)

            Dim fichero As String = Environment.GetEnvironmentVariable("TEMP") & "\ficheroconfig.txt"


            If System.IO.File.Exists(fichero) = True Then

                Dim objReader As New IO.StreamReader(fichero)

                Dim RECOGER As String
                RECOGER = "-----------------------------    GENERADO CON ARPWIN    ---------------------" & vbNewLine

                Do While objReader.Peek() <> -1
                    ' Unlike the MAC view, no header lines are skipped and no blank line is added.
                    RECOGER = RECOGER & objReader.ReadLine() & vbNewLine

                    RECOGER = Replace(RECOGER, "     ", "|")
                    RECOGER = Replace(RECOGER, "  ", "|")
                    RECOGER = Replace(RECOGER, "|||", "|")
                    RECOGER = Replace(RECOGER, "||||", "|")
                    RECOGER = Replace(RECOGER, "||", "|")
                    RECOGER = Replace(RECOGER, "}|", "}") 'PARA QUE NO FALLE EN LOS GUIONES MEDIOS
                    RECOGER = Replace(RECOGER, "}|", "}") 'PARA QUE NO FALLE EN LOS GUIONES MEDIOS

                    RECOGER = Replace(RECOGER, "�", "ó")
                    RECOGER = Replace(RECOGER, "especófico", "específico")
                    RECOGER = Replace(RECOGER, "fósica", "física")
                    RECOGER = Replace(RECOGER, "automótica", "automática")
                    RECOGER = Replace(RECOGER, "só", "sí")
                    RECOGER = Replace(RECOGER, "Móscara", "Máscara")
                    RECOGER = Replace(RECOGER, "hóbrido", "híbrido")
                    RECOGER = Replace(RECOGER, "Vónculo", "Vínculo")

                Loop

                Lestado.Text = "Se ha cargado el fichero ipconfig /all. Se ha copiado al portapapeles para su compartición."

                TusMac.Text = RECOGER

                objReader.Close()
                'Sistema de copypaste.
                Clipboard.SetText(TusMac.Text)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Pings the address typed in Tping and writes the outcome to TusMac. Only an exactly empty box
    ''' is stopped here; anything else, including a bad name, reaches Valid_Ping, whose own Catch
    ''' returns an error text.
    ''' </summary>
    Private Sub RibbonButton9_Click(sender As Object, e As EventArgs) Handles RibbonButton9.Click

        Try
            If Tping.TextBoxText = "" Then
                Lestado.Text = "No ha indicado una dirección IP. Ejemplo: 192.168.1.1"
                Exit Sub
            End If

            'Envía un ping a la dirección indicada y muestra el resultado.


            TusMac.Text = Valid_Ping(Tping.TextBoxText)

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Sends one echo request with a 120 ms timeout and returns a success or failure message. It is
    ''' declared without a return type, so it returns Object, which the caller assigns to
    ''' TusMac.Text. Only success also updates Lestado, and an exception from Send becomes a fixed
    ''' error string.
    ''' </summary>
    Private Function Valid_Ping(ByVal SystemName As String)
        Try

            Dim pingSender As System.Net.NetworkInformation.Ping = New System.Net.NetworkInformation.Ping
            Dim options As System.Net.NetworkInformation.PingOptions = New System.Net.NetworkInformation.PingOptions

            options.DontFragment = True

            Dim data As String = "****** Detalles del ordenador ******"
            ' ASCII gives one byte per character, so the payload is as long as the data string.
            Dim buffer As Byte() = System.Text.Encoding.ASCII.GetBytes(data)
            Dim timeout As Integer = 120
            Dim reply As System.Net.NetworkInformation.PingReply = pingSender.Send(SystemName, timeout, buffer)

            Dim msgout As String
            If reply.Status = System.Net.NetworkInformation.IPStatus.Success Then
                ' el sistema responde, está conectado a la red
                msgout = vbNewLine & "> Se ha establecido comunicación. La máquina destino responde. TTL establecido 128." & vbNewLine & " Se ha comprobado ahora: " & DateTime.Now
                Lestado.Text = "Se ha comunicado con la máquina correctamente con el sistema " & SystemName

            Else
                msgout = vbNewLine & " > NO se ha establecido comunicación, inténtelo de nuevo." & DateTime.Now
            End If

            Return msgout

        Catch ex As Exception
            ' maybe user lacks permissions to send Ping
            Return "No se ha podido establecer la comunicación por algún error desconocido o IP malformada."
        End Try
    End Function


    Private Sub RibbonButton2_Click_1(sender As Object, e As EventArgs) Handles RibbonButton2.Click

        Try

            ' Shows a fixed up-to-date message; no check is made here.
            MsgBox("Se encuentra actualizado a la última versión disponible.", MsgBoxStyle.Information, "ACTUALIZADOR ARPW:IN")

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Clears the local ARP cache with netsh after a Yes/No confirmation. It launches cmd.exe the
    ''' same hidden way as the other handlers, but writes no output file.
    ''' </summary>
    Private Sub RibbonButton3_Click(sender As Object, e As EventArgs) Handles RibbonButton3.Click
        'BORRAR.
        Try

            Dim Msgresultado As DialogResult

            If Not ingles Then
                Msgresultado = MessageBox.Show("¿ Deseas borrar la cache local ARP?" & vbNewLine & "Esta acción requiere permisos de administrador", "ARPW:N CONFIRMACION", MessageBoxButtons.YesNo)
            Else
                Msgresultado = MessageBox.Show("Do you want to clear the local ARP cache?" & vbNewLine & "This action requires administrator permissions", "ARPW:N CONFIRMATION", MessageBoxButtons.YesNo)

            End If

            If Msgresultado = Windows.Forms.DialogResult.Yes Then

                DataGridView1.Visible = False
                Megagrid.Visible = False
                TusMac.Visible = True


                Dim proc As Process = New System.Diagnostics.Process

                processOutput = New System.Text.StringBuilder

                ' CMD opciones. /A:  = /C Ejecuta y cierra; o /K ejecuta y deja abierto el CMD.-
                Dim Pstartinfo As ProcessStartInfo
                Pstartinfo = New ProcessStartInfo
                Dim argument As String = "/C " & "netsh interface ip delete arpcache"

                Pstartinfo.WindowStyle = ProcessWindowStyle.Hidden

                With Pstartinfo
                    .WorkingDirectory = Environment.GetEnvironmentVariable("TEMP")
                    .Verb = "runas"
                    .FileName = "cmd.exe"
                    .Arguments = argument

                    .RedirectStandardOutput = True
                    .RedirectStandardError = True
                    .RedirectStandardInput = True
                    .UseShellExecute = False
                    .WindowStyle = ProcessWindowStyle.Hidden
                    .CreateNoWindow = True

                End With

                proc.StartInfo = Pstartinfo

                AddHandler proc.OutputDataReceived, AddressOf OutputHandler

                proc.Start()
                proc.BeginOutputReadLine()

                ' The message appears once this wait ends. A failed netsh, such as one run without
                ' administrator permissions, gives a non-zero exit code and is told as a failure.
                proc.WaitForExit(3000)

                ' The exit code is read only if the process ended within the wait. If netsh is
                ' still running after three seconds, HasExited is False and the success branch
                ' runs.
                If proc.HasExited AndAlso proc.ExitCode <> 0 Then
                    MsgBox(If(ingles, "The local ARP cache could not be cleared. This action requires administrator permissions.", "No se ha podido borrar la cache local ARP. Esta acción requiere permisos de administrador."), MsgBoxStyle.Exclamation)
                ElseIf Not ingles Then
                    MsgBox("Se ha borrado la cache local ARP (Address Resolution Protocol) correctamente.", MsgBoxStyle.Information, "ARPW:N")
                    Lestado.Text = "Se ha lanzado el comando correctamente : netsh interface ip delete arpcache"
                Else
                    MsgBox("Local ARP (Address Resolution Protocol) cache has been cleared correctly", MsgBoxStyle.Information, "ARPW:N")
                    Lestado.Text = "The command has been launched successfully: netsh interface ip delete arpcache"
                End If

            Else
                'cancelado
                Lestado.Text = "Se ha cancelado la acción de borrado ARP."
            End If


        Catch ex As Exception
        End Try


    End Sub




End Class
