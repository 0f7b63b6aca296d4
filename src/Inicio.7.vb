' Gathers network information for a ribbon form and shows it in its text box and grids. A route
' trace runs a batch file hidden through cmd, then reads the ips.txt file it leaves in the startup
' folder, reformats it into the TusMac box and copies it to the clipboard. ARP rows bound through
' BindingSource1 to DataGridView2 are filtered by a built filter expression, and a checked
' Megagrid row is looked up there and resolved with nombrehost. Manufacturer and country searches
' query the MACs table of data.db with SQLite into DataGridView1. The ingles flag picks the status
' language, and each handler toggles which panels and grids are visible.
Imports System.Text
Imports System.Data.SQLite

Partial Public Class Inicio
    Inherits RibbonForm

    ''' <summary>
    ''' Runs the trace synchronously on the UI thread: it validates the destination, starts the
    ''' batch, waits for it to exit and only then reads ips.txt. Nothing is shown unless that file
    ''' exists after the run.
    ''' </summary>
    Private Sub traceruta()
        Try
            ' The raw text is checked here, so a value of only spaces passes; after trimming it
            ' fails the host name check below.
            If (Ttrace.TextBoxText = "") Then
                MsgBox("Por favor, inserte una dirección, ejemplo: google.es", vbInformation, "VALIDACION TRAZADO")
                Return
            End If
            ' Removes any ips.txt left by an earlier run, so a stale result is never loaded if the
            ' batch writes no new file.
            If IO.File.Exists(Application.StartupPath & "\ips.txt") Then My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\ips.txt", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)

            Dim CmdProcess As New Process
            ' processOutput is a field, not a local, so each run starts a fresh buffer for
            ' whatever OutputHandler collects from standard output.
            processOutput = New StringBuilder
            Dim destino As String = Ttrace.TextBoxText.Trim()
            ' Only a DNS name or an IPv4 or IPv6 literal passes, so destino enters the cmd line as
            ' one host token. For example, "google.es" is Dns and passes, while "google es" is
            ' Unknown and shows the message.
            Select Case Uri.CheckHostName(destino)
                Case UriHostNameType.Dns, UriHostNameType.IPv4, UriHostNameType.IPv6
                Case Else
                    MsgBox("Por favor, inserte una dirección, ejemplo: google.es", vbInformation, "VALIDACION TRAZADO")
                    Return
            End Select
            ' /C makes cmd run the batch with the destination as its argument and then exit, which
            ' lets WaitForExit return.
            Dim CmdLine As String = "/C ipstrace.bat " & destino
            Dim CmdProcessInfo As New ProcessStartInfo

            With CmdProcessInfo
                .WindowStyle = ProcessWindowStyle.Hidden
                ' The working directory is the startup folder, so cmd finds ipstrace.bat there,
                ' and relative paths in it resolve to the folder where ips.txt is read.
                .WorkingDirectory = Application.StartupPath
                .Verb = "runas"
                .FileName = "cmd.exe"
                .Arguments = CmdLine
                .RedirectStandardOutput = True
                .RedirectStandardError = True
                .RedirectStandardInput = True
                ' Redirecting streams requires UseShellExecute to be False.
                .UseShellExecute = False
                .WindowStyle = ProcessWindowStyle.Hidden
                .CreateNoWindow = True
            End With

            CmdProcess.StartInfo = CmdProcessInfo

            ' The handler must be attached before Start, and BeginOutputReadLine must come after
            ' Start; lines then reach OutputHandler on another thread while WaitForExit blocks.
            AddHandler CmdProcess.OutputDataReceived, AddressOf OutputHandler

            CmdProcess.Start()
            CmdProcess.BeginOutputReadLine()
            ' Blocks until the batch ends. The text shown later comes from ips.txt, not from the
            ' redirected output.
            CmdProcess.WaitForExit()

            Dim filepath As String = Application.StartupPath & "\ips.txt"
            Dim Texto As String
            If System.IO.File.Exists(filepath) = True Then

                Dim fic As New System.IO.StreamReader(filepath)

                Dim j As Integer = 1
                Dim mitexto As String
                ' Header of the report. Each kept line is followed by two line breaks, so the
                ' lines appear double spaced.
                mitexto = ":: ================================================ RUTAS EN LA RED ============================================= ::" & vbCrLf & vbCrLf
                ' recorremos el fichero hasta el final
                Do While fic.Peek <> -1
                    If j >= 4 Then
                        Texto = fic.ReadLine

                        ' Appends the line, and then every replacement below runs over the whole
                        ' text built so far, not just the new line.
                        mitexto = mitexto & Texto & vbCrLf & vbCrLf

                        ' The replacements collapse runs of spaces into one "|", which then
                        ' becomes "  |  ". For example, "a     b" gives "a|b" and then "a  |  b".
                        ' On the next pass "  |  " turns into "|||", then "|", then "  |  " again,
                        ' so text that was already formatted keeps its shape.
                        mitexto = Replace(mitexto, "     ", "|")
                        mitexto = Replace(mitexto, "  ", "|")
                        mitexto = Replace(mitexto, "|||", "|")
                        mitexto = Replace(mitexto, "||||", "|")
                        mitexto = Replace(mitexto, "||", "|")
                        mitexto = Replace(mitexto, "}|", "}")
                        mitexto = Replace(mitexto, "|", "  |  ")
                        ' Replaces a character that did not decode as "ó". The word replacements
                        ' after it therefore look for the ó forms this step produces, and must
                        ' stay after it.
                        mitexto = Replace(mitexto, "�", "ó")

                        mitexto = Replace(mitexto, "especófico", "específico")
                        mitexto = Replace(mitexto, "fósica", "física")
                        mitexto = Replace(mitexto, "automótica", "automática")
                        ' Replaces every "só" sequence anywhere in the text, not only the whole
                        ' word.
                        mitexto = Replace(mitexto, "só", "sí")
                        mitexto = Replace(mitexto, "Móscara", "Máscara")
                        mitexto = Replace(mitexto, "hóbrido", "híbrido")
                        mitexto = Replace(mitexto, "Vónculo", "Vínculo")
                        mitexto = Replace(mitexto, "vónculo", "vínculo")

                        mitexto = Replace(mitexto, "Mótrica", "Métrica")

                    Else
                        ' Lines before the fourth are read and thrown away so the reader moves
                        ' past them.
                        fic.ReadLine()
                    End If
                    j = j + 1
                Loop
                Lestado.Text = "Se han cargado las rutas. Se han copiado al portapapeles para su compartición."
                ' The final text replaces the wait message, and the clipboard copy is taken from
                ' the box so it matches what is shown.
                TusMac.Text = mitexto
                fic.Close()
                Clipboard.SetText(TusMac.Text)
            End If

        Catch ex As Exception
            ' Any failure, such as a missing batch or an unreadable file, is shown as a message
            ' box and the trace ends.
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub RibbonButton12_Click(sender As Object, e As EventArgs) Handles RibbonButton12.Click
        Try

            ' The wait message is set before the trace starts. If ips.txt never appears, it stays
            ' in the box.
            TusMac.Text = " > Espere a que termine el proceso, durará unos segundos.Puede que tarde unos 15 segundos. Gracias."

            traceruta()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Filters DataGridView2 with a contains match. The text comes from Tarp when CAMPO is "MAC"
    ''' and from Tinterfaz otherwise, and the resulting row count goes to the status bar in the
    ''' current language.
    ''' </summary>
    Private Sub Aplicar_Filtro(CAMPO As String)

        ' Example: CAMPO "MAC" with Tarp holding " 00-1a " gives the filter [MAC] like '%00-1a%',
        ' and encontrados is the number of rows left visible.
        Dim encontrados As Integer = Filtrar_DataGridView(CAMPO, If(CAMPO = "MAC", Tarp, Tinterfaz).TextBoxText.Trim, BindingSource1, DataGridView2, e_FILTER_OPTION.CADENA_QUE_CONTENGA)
        'Encontrados 	tendria el numero de lineas

        If ingles = False Then
            Lestado.Text = encontrados & " Registros encontrados"
        Else
            Lestado.Text = encontrados & " Records found."
        End If
    End Sub

    ''' <summary>
    ''' Match modes for Filtrar_DataGridView. SIN_FILTRO is also its default and produces an empty
    ''' filter, which shows every row.
    ''' </summary>
    Enum e_FILTER_OPTION
        SIN_FILTRO = 0
        CADENA_QUE_COMIENCE_CON = 1
        CADENA_QUE_NO_COMIENCE_CON = 2
        CADENA_QUE_CONTENGA = 3
        CADENA_QUE_NO_CONTENGA = 4
        CADENA_IGUAL = 5

    End Enum

    ''' <summary>
    ''' The value sits inside single quotes in the filter expression, so each quote is doubled. For
    ''' example, " o'b " becomes o''b.
    ''' </summary>
    Private Function EscaparFiltro(ByVal texto As String) As String
        Return texto.Trim.Replace("'", "''")
    End Function

    'Aplica el filtro de busqueda en el componente DataGridView que se pasa como parametro 
    'en el objeto BindingSource del DataGridView se establece el filtro. el DataGridView se actualiza con los resultados. A continuacion se obtiene el numero de registros que cumple 
    'el filtro, este es el que se retorna por la funcion. En el caso de haber algun error,
    'la fucion retorna 0 (cero)  
    Public Function Filtrar_DataGridView(ByVal Columna As String, ByVal texto As String, ByVal BindingSource As BindingSource,
                              ByVal DataGridView As DataGridView,
                              Optional ByVal Opcion_Filtro As e_FILTER_OPTION = e_FILTER_OPTION.SIN_FILTRO) As Integer
        ' Returns 0 before building anything when BindingSource1 has no data source.
        If BindingSource1.DataSource Is Nothing Then
            Return 0
        End If
        Try
            Dim Filtro_Seleccionado As String = String.Empty
            ' Builds only the comparison part. Example: CADENA_QUE_NO_COMIENCE_CON with "ab" gives
            ' " Not like 'ab%'".
            Select Case Opcion_Filtro
                Case e_FILTER_OPTION.CADENA_QUE_COMIENCE_CON
                    Filtro_Seleccionado = " like '" & EscaparFiltro(texto) & "%'"

                Case e_FILTER_OPTION.CADENA_QUE_NO_COMIENCE_CON
                    Filtro_Seleccionado = " Not like '" & EscaparFiltro(texto) & "%'"

                Case e_FILTER_OPTION.CADENA_QUE_NO_CONTENGA
                    Filtro_Seleccionado = " Not like '%" & EscaparFiltro(texto) & "%'"

                Case e_FILTER_OPTION.CADENA_QUE_CONTENGA
                    Filtro_Seleccionado = " like '%" & EscaparFiltro(texto) & "%'"

                Case e_FILTER_OPTION.CADENA_IGUAL
                    Filtro_Seleccionado = "='" & EscaparFiltro(texto) & "'"

            End Select
            ' SIN_FILTRO matches no Case, so the string is already empty; this step keeps it empty
            ' so no column is added to it.
            If (Opcion_Filtro = e_FILTER_OPTION.SIN_FILTRO) Then
                Filtro_Seleccionado = String.Empty
            End If
            If Filtro_Seleccionado <> String.Empty Then
                ' The column name goes in brackets, so names with spaces or reserved words still
                ' work in the expression.
                Filtro_Seleccionado = "[" & Columna & "]" & Filtro_Seleccionado
            End If
            ' Setting an empty string removes any earlier filter, so all rows show again.
            BindingSource.Filter = Filtro_Seleccionado                                          '  Establecer el filtro para el DataGridView
            DataGridView.DataSource = BindingSource.DataSource                                  '  Es necesario actualizar el datasource

            ' Count is read after the filter is set, so it is the number of rows that match. An
            ' invalid expression throws, shows the message and falls through to return 0.
            Return BindingSource.Count                                                              'En Bindingsource.count tiene el número de filas del datagridview2
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return 0
    End Function

    Private Sub Tarp_TextBoxTextChanged(sender As Object, e As EventArgs) Handles Tarp.TextBoxTextChanged

    End Sub

    ''' <summary>
    ''' Switches the interface to English by rewriting the control texts and setting ingles.
    ''' </summary>
    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click
        Try
            Me.Text = "ARPW:N 2021 - The free, graphical and simple ARP for Windows 10> by author.example - see " & version & " " & Date.Today
            ribbonOrbMenuItem1.Text = "New query"
            ribbonOrbMenuItem2.Text = "About ..."
            RibbonOrbMenuItem11.Text = "Settings"
            ribbonOrbMenuItem3.Text = "Exit"
            Label1.Text = "The alternative graphical ARP for Windows"
            RibbonTab2.Text = "Advanced ARP"
            RibbonTab1.Text = "MAC Worldwide (OUI) Database"
            RibbonTab4.Text = "Network Utilities"
            RibbonTab3.Text = "Help"
            Tinterfaz.Text = "Interface:"
            RibbonButton14.Text = "Search"
            RibbonButton13.Text = "Search"
            RibbonButton5.Text = "Classic mode"
            RibbonButton3.Text = "Clear cache"
            RibbonPanel1.Text = "Search options in local ARP table"
            RibbonPanel7.Text = "ARP table"
            RibbonButton4.Text = "Network computers"
            RibbonButton1.Text = "Single ports"
            RibbonPanel10.Text = "TCP/UDP Ports"
            RibbonPanel19.Text = "Main help"
            RibbonButton15.Text = "Search"
            RibbonButton16.Text = "Search"
            RibbonButton17.Text = "Search"
            RibbonButton2.Text = "Update"
            Porfabricante.Text = "Company"
            RporOUI.Text = "OUI"
            Porpais.Text = "Country"
            RibbonPanel4.Text = "Country"
            RibbonPanel5.Text = "Database updates"
            RibbonPanel3.Text = "Manufacturer"
            Button1.Text = "Close"
            Button2.Text = "Close"
            Button4.Text = "Close"
            RibbonPanel18.Text = "ARP Information"
            RibbonPanel23.Text = "Collaborate with the author"
            RibbonButton6.Text = "See"
            RibbonButton9.Text = "Ping"
            RibbonButton11.Text = "Search"
            RibbonButton12.Text = "Search"
            RibbonPanel14.Text = "The most simple ping"
            RibbonPanel13.Text = "Detail"
            RibbonPanel15.Text = "Route table"
            RibbonPanel17.Text = "Route trace"
            Label4.Text = "ARPW:IN GENERAL OPTIONS"
            Label6.Text = "Store the ARP querys into database:"
            CGuardarEnBase.Text = "Yes -check"
            Label5.Text = "Default language"
            Label7.Text = "Do click for setup"
            Label12.Text = "The database has a SQLite format, you can consult it from any manager." & vbCrLf &
                "The data is stored in the HistorioARP table." & vbCrLf &
                "A free SQLite database manager is available with the installation program." &
                "SQLite Studio. The database is data.db and is located in the ARPW installation folder: " & vbCrLf &
                "* In some systems to store data in the database requires that the program be run as administrator."
            Button4.Text = "Close"
            Button6.Text = "Help and Download of SQLiteStudio"
            TusMac.Text = " I am waiting for actions ..."
            ' ingles is set before the New query handler runs, so code that reads it there already
            ' sees English.
            ingles = True


            ' Calls the handler of the item just renamed New query, so the ARP results are loaded
            ' again.
            ribbonOrbMenuItem1_Click(sender, e)
            PanelOpciones.Visible = False

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Hides the options panel, shows the about panel and reruns the tab change handler to restore
    ''' that tab's view.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        PanelOpciones.Visible = False
        PanelAcerca.Visible = True
        RibbonTab2_ActiveChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Takes a row index from the checked rows of Megagrid, finds the row at that position in
    ''' DataGridView2, and resolves its interface and address columns to names with nombrehost.
    ''' </summary>
    Private Sub Megagrid_MGClickCheckBox(s As Object, e As NET.MegaGrid.CheckBoxEventArgs) Handles Megagrid.MGClickCheckBox
        Try
            Dim currGridIndex, rowCount, founded, fila, columna As Int32
            Dim filaMarcada As String
            Dim DataGridViewRow1 As DataGridViewRow
            Dim interfaz, direccion As String

            Lestado.Text = "Se esta procediendo a resolver de forma automática las direcciones seleccionadas. Espere ..."

            currGridIndex = Megagrid.GetCurrGridIndex()
            ' A grid index of -2 from GetCurrGridIndex ends the handler before any lookup.
            If (currGridIndex = -2) Then Return

            rowCount = Megagrid.GetCheckedRowsCount(currGridIndex) ' row count in the grid
            fila = 0
            columna = 0
            founded = 0

            filaMarcada = ""

            ' Visits each checked row. Only rows with position under 17 and a negative fila set
            ' filaMarcada, and a later match overwrites an earlier one, so the last such row wins.
            For row = 0 To rowCount - 1
                Megagrid.GetCheckedRowAt(currGridIndex, row, fila, columna, founded)

                If (row < 17 AndAlso fila < 0) Then
                    filaMarcada = Convert.ToString(columna)
                End If
            Next
            If filaMarcada = "" Then filaMarcada = "No Data"

            ' The filter of a search is removed so DataGridView2 holds the rows of Megagrid again.
            BindingSource1.RemoveFilter()
            founded = 0
            ' founded is reused as a running position, starting at 0. The loop stops at the row
            ' whose position equals filaMarcada; if there is none, founded ends equal to the row
            ' count.
            For Each DataGridViewRow1 In DataGridView2.Rows
                ' filaMarcada holds a row index as text. If no checked row set it, it is "No Data",
                ' CDbl throws here, and the empty Catch ends the handler with nothing resolved.
                If (CDbl(filaMarcada) = founded) Then
                    ' Column 0 holds the interface and column 2 the address. Empty cells are given
                    ' a placeholder before the lookup.
                    interfaz = DataGridViewRow1.Cells(0).Value
                    If interfaz = "" Then
                        interfaz = "Sin resolver"
                    End If
                    direccion = DataGridViewRow1.Cells(2).Value
                    If direccion = "" Then
                        direccion = "sin resolver"
                    End If
                    Exit For
                End If
                founded = founded + 1
            Next

            ' founded is the position of the matched row and is passed to Megagrid to clear the
            ' check.
            Megagrid.SetCheckedRows(founded, False)

            Megagrid.Refresh()

            Dim nombreInterfaz, nombreDireccion As String

            ' If nombrehost returns an empty string, the placeholder text is shown instead.
            nombreInterfaz = nombrehost(interfaz)
            nombreDireccion = nombrehost(direccion)
            If nombreInterfaz = "" Then nombreInterfaz = "Sin resolver"
            If nombreDireccion = "" Then nombreDireccion = "sin resolver"
            If ingles = False Then
                MsgBox("El nombre de la interfaz es: " & nombreInterfaz & " y el de la dirección es: " & nombreDireccion, MsgBoxStyle.Information,
                       "RESOLUCION AUTOMATICA ARPWIN")
            Else
                MsgBox("The name of the interface is: " & nombreInterfaz & " and the address is: " & nombreDireccion, MsgBoxStyle.Information,
                       "RESOLUCION AUTOMATICA ARPWIN")

            End If
            ' Lets pending window messages run after the modal box closes, before the status text
            ' changes.
            Application.DoEvents()
            Lestado.Text = "Se han resuelto las direcciones de la interfaz " & nombreInterfaz & " y de la dirección " & nombreDireccion

            Megagrid.SetCheckedRow(-1, 0, founded, False)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Searches the MACs table of data.db by company name with a contains match and shows the rows
    ''' and their count in DataGridView1.
    ''' </summary>
    Private Sub RibbonButton16_Click(sender As Object, e As EventArgs) Handles RibbonButton16.Click
        Dim myCommand As SQLiteCommand
        Try
            DataGridView1.Visible = True
            TusMac.Visible = False
            Megagrid.Visible = False
            PanelAcerca.Visible = False
            PanelOpciones.Visible = False
            Dim myAdapter As New SQLiteDataAdapter()
            Dim myData As New DataTable
            Dim myCount As Integer
            Dim myDataReader As SQLiteDataReader
            ' The user text goes in as the @filtro parameter wrapped in %, so quotes in it need no
            ' escaping. An empty box gives "%%", which matches every non-null companyname.
            Dim sql = "SELECT * FROM MACs WHERE companyname LIKE @filtro;"
            ruta = Application.StartupPath & "\data.db"
            ' sqlite_conn and ruta are fields, not locals, so each search replaces the connection
            ' they hold.
            sqlite_conn = New SQLiteConnection("Data Source=" & ruta & ";Version=3;")
            sqlite_conn.Open()
            myCommand = New SQLiteCommand(sql, sqlite_conn)
            myCommand.Parameters.AddWithValue("@filtro", "%" & Porfabricante.TextBoxText & "%")
            myAdapter.SelectCommand = myCommand
            ' Fill runs the select and loads every matching row into myData, which becomes the
            ' grid source.
            myAdapter.Fill(myData)
            DataGridView1.DataSource = myData
            myDataReader = myCommand.ExecuteReader()
            myDataReader.Close()
            DataGridView1.Visible = True
            ' The count is a second query with the same pattern, so it uses its own command and
            ' its own parameter.
            Using countCmd = sqlite_conn.CreateCommand
                countCmd.CommandText = "SELECT COUNT(*) FROM MACs WHERE companyname LIKE @filtro;"
                countCmd.Parameters.AddWithValue("@filtro", "%" & Porfabricante.TextBoxText & "%")
                myCount = Convert.ToInt32(countCmd.ExecuteScalar())
            End Using


            ' These names must match columns of the MACs table. A missing one throws, and the
            ' empty Catch skips every step after it, including the status text.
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

            ' The alternate row colour shows whether the list is filtered (LightSteelBlue) or
            ' complete (Azure).
            If Porfabricante.TextBoxText <> "" Then
                DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.LightSteelBlue
            Else
                DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.Azure

            End If

            If ingles = False Then
                Lestado.Text = "Se han contabilizado en la búsqueda por FABRICANTE " & myCount & " en la base de datos mundial de OUIs"
            Else
                Lestado.Text = "There are in the search by MANUFACTURER" & myCount & " in the global OUI database."
            End If


            sqlite_conn.Close()


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Works like the manufacturer search but matches countrycode against Porpais, with a contains
    ''' match, so an empty box again returns every row.
    ''' </summary>
    Private Sub RibbonButton17_Click(sender As Object, e As EventArgs) Handles RibbonButton17.Click
        Dim myCommand As SQLiteCommand
        Try
            DataGridView1.Visible = True
            TusMac.Visible = False
            Megagrid.Visible = False
            PanelAcerca.Visible = False
            PanelOpciones.Visible = False
            Dim myAdapter As New SQLiteDataAdapter()
            Dim myData As New DataTable
            Dim myCount As Integer
            Dim myDataReader As SQLiteDataReader
            Dim sql = "SELECT * FROM MACs WHERE countrycode LIKE @filtro;"
            ruta = Application.StartupPath & "\data.db"
            sqlite_conn = New SQLiteConnection("Data Source=" & ruta & ";Version=3;")
            sqlite_conn.Open()
            myCommand = New SQLiteCommand(sql, sqlite_conn)
            myCommand.Parameters.AddWithValue("@filtro", "%" & Porpais.TextBoxText & "%")
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            DataGridView1.DataSource = myData
            myDataReader = myCommand.ExecuteReader()
            myDataReader.Close()
            DataGridView1.Visible = True
            Using countCmd = sqlite_conn.CreateCommand
                countCmd.CommandText = "SELECT COUNT(*) FROM MACs WHERE countrycode LIKE @filtro;"
                countCmd.Parameters.AddWithValue("@filtro", "%" & Porpais.TextBoxText & "%")
                myCount = Convert.ToInt32(countCmd.ExecuteScalar())
            End Using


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

            If Porpais.TextBoxText <> "" Then
                DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.LightSteelBlue
            Else
                DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.Azure

            End If

            ' This status text is always in Spanish, whatever ingles holds.
            Lestado.Text = "Se han contabilizado en la búsqueda por PAIS " & myCount & " en la base de datos mundial de OUIs"

            sqlite_conn.Close()


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Filters the ARP rows by interface. An empty box restores the Megagrid view and leaves any
    ''' earlier filter in place.
    ''' </summary>
    Private Sub RibbonButton13_Click(sender As Object, e As EventArgs) Handles RibbonButton13.Click
        Try
            TusMac.Visible = False
            PanelAcerca.Visible = False
            If (Tinterfaz.TextBoxText = "") Then
                Megagrid.Visible = True
                panelMain.Visible = True
                DataGridView2.Visible = False
                TusMac.Visible = False
                Lestado.Text = "No ha indicado ningún criterio para realizar la búsqueda."
                Panelgrid2.Visible = False
                Return
            End If
            ' The first column of the table behind BindingSource1 is named in its language.
            Aplicar_Filtro(If(ingles, "INTERFACE", "INTERFAZ"))
            TusMac.Visible = False
            Megagrid.Visible = False

            panelMain.Visible = True
            DataGridView2.Visible = True
            Panelgrid2.Visible = True
            Lestado.Text = "Se ha vuelto a mostrar los resultados de la tabla ARP"

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Label12_Click(sender As Object, e As EventArgs) Handles Label12.Click

    End Sub

    ''' <summary>
    ''' Opens the SQLiteStudio site through NavigateWebURL.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try
            Dim sitioweb As String = "https://sqlitestudio.pl/"
            NavigateWebURL(sitioweb, "default")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub RibbonButton25_Click(sender As Object, e As EventArgs) Handles RibbonButton25.Click
        Try
            PanelAcerca.Visible = True
            RichTextBox1.Visible = True
            Megagrid.Visible = False
            DataGridView1.Visible = False
            TusMac.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub RibbonOrbOptionButton3_Click(sender As Object, e As EventArgs) Handles RibbonOrbOptionButton3.Click
        Try
            Dim sitioweb As String = "https://www.author.example/blog/arpwin-2021-el-arp-gratuito-grafico-y-sencillo-para-windows-10/"
            NavigateWebURL(sitioweb, "default")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CGuardarEnBase_CheckedChanged(sender As Object, e As EventArgs) Handles CGuardarEnBase.CheckedChanged

    End Sub

    Private Sub Inicio_Click(sender As Object, e As EventArgs) Handles Me.Click
        Try
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ribbonOrbMenuItem1_MouseEnter(sender As Object, e As MouseEventArgs) Handles ribbonOrbMenuItem1.MouseEnter
        Megagrid.Visible = False
        PanelAcerca.Visible = True
        Lestado.Text = "Realiza otra consulta a la tabla ARP local del sistema."

    End Sub

    ''' <summary>
    ''' Maps each style name to a ribbon orb style. Any other text leaves the current style
    ''' unchanged, and only the first choice also repaints the form.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        If ComboBox1.Text = "Estilo 1" Then

            ribbon1.OrbStyle = RibbonOrbStyle.Office_2013
            Me.Refresh()
        End If
        If ComboBox1.Text = "Estilo 2" Then

            ribbon1.OrbStyle = RibbonOrbStyle.Office_2010
        End If
        If ComboBox1.Text = "Estilo 3" Then

            ribbon1.OrbStyle = RibbonOrbStyle.Office_2007
        End If


    End Sub

    Private Sub ribbonOrbMenuItem3_MouseEnter(sender As Object, e As MouseEventArgs) Handles ribbonOrbMenuItem3.MouseEnter
        PanelAcerca.Visible = False
    End Sub

    ''' <summary>
    ''' Closes the form only on Ok. Cancel, or closing the box, keeps the program running.
    ''' </summary>
    Private Sub ribbonOrbMenuItem3_MouseDown(sender As Object, e As MouseEventArgs) Handles ribbonOrbMenuItem3.MouseDown
        Try
            Dim Resultado As MsgBoxResult

            If ingles = False Then
                Resultado = MsgBox("¿ Desea realmente salir?." & vbCrLf &
                                        "Recuerde, si el software la ha gustado colabore con el autor. Gracias.", MsgBoxStyle.OkCancel, "Confirmación ARPW:N")
            Else
                Resultado = MsgBox("Do you really want to go out?" & vbCrLf &
                                        "Remember, if you liked the software, collaborate with the author. Thank you.", MsgBoxStyle.OkCancel, "ARPW:N CONFIRMATION")

            End If

            If Resultado = MsgBoxResult.Ok Then Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Restores Spanish by running the form load code again. ingles is still True while
    ''' MainForm_Load runs and is set to False only afterwards.
    ''' </summary>
    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click
        Try
            Lestado.Text = "Has activado el idioma por defecto, castellano."
            MainForm_Load(sender, e)
            ingles = False

        Catch ex As Exception

        End Try
    End Sub
End Class
