' Drives the main ribbon window of an ARP viewer. It runs arp -a through cmd.exe into
' %TEMP%\fichero.txt, then reshapes that file in one of two ways: as aligned text in TusMac, or as
' pipe-separated records that add vendor name and country from the MACs table of data.db beside
' the executable. Tab and button handlers switch which grid, text box or panel is visible and
' reload data on demand. The shared field sqlite_conn is reassigned and closed by the methods that
' query the database, the flag ingles picks Spanish or English strings, and every reader of
' fichero.txt depends on CrearFicheroMacs having written it first.
Imports System.Data.SQLite
Imports NET.MegaGrid
Imports System.Data.OleDb
Imports System.IO
Imports System.ComponentModel.Container
Imports System.Data.SqlClient
Imports System.Management
Imports System.Security.Cryptography
Imports System.Drawing

Partial Public Class Inicio
    Inherits System.Windows.Forms.RibbonForm

    'Generamos un nuevo objeto StringBuilder para recoger la salida del Proceso.

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any exception during start-up is swallowed, so a failure leaves the form in whatever
        ' state the earlier lines had set.
        Try

            ' False selects the Spanish texts that every handler in this class checks before
            ' writing a label or header.
            ingles = False
            Me.BringToFront()
            Label2.Text = version
            Me.Text = "ARPW:N 2021 - El ARP gratuito, gráfico y sencillo para Windows 10 > by autor.example  - " + version + " " + CType(Date.Today, String)
            TusMac.Visible = False

            ' The class field ruta is set to the data.db path; StartupPath makes that the
            ' executable's folder.
            ruta = System.Windows.Forms.Application.StartupPath + "\data.db"
            DataGridView1.DataSource = Nothing
            Megagrid.Visible = True
            TusMac.Visible = False
            PanelAcerca.Visible = False

            ' Hands off to the orb menu handler, the same call RibbonTab2 makes after resetting
            ' the view.
            ribbonOrbMenuItem1_Click(sender, e)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub ribbonOrbOptionButton1_Click(sender As Object, e As EventArgs) Handles ribbonOrbOptionButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Not wired with Handles; it opens an empty form as a modal dialog owned by this one, while
    ''' the next handler shows it modeless.
    ''' </summary>
    Private Sub ribbonButton2_Click(sender As Object, e As EventArgs)
        Dim f As Form = New Form()
        f.ShowDialog(Me)
    End Sub

    Private Sub ribbonButton5_Click(sender As Object, e As EventArgs)
        Dim f As Form = New Form()
        f.Show(Me)
    End Sub

    Private Sub button1_Click(sender As Object, e As EventArgs)
        ribbon1.Minimized = True
    End Sub

    Private Sub label3_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub RibbonTab1_MouseEnter(sender As Object, e As MouseEventArgs) Handles RibbonTab1.MouseEnter
    End Sub

    Private Sub RibbonButton5_Click_1(sender As Object, e As EventArgs) Handles RibbonButton5.Click

        Try


            ' Other views are hidden and TusMac is made to fill the form before the ARP file is
            ' regenerated.
            DataGridView1.Visible = False
            TusMac.Dock = DockStyle.Fill
            TusMac.Visible = True
            DataGridView2.Visible = False
            Panelgrid2.Visible = False
            ' Regenerates %TEMP%\fichero.txt synchronously, so both reading passes below see the
            ' current ARP table.
            CrearFicheroMacs()
            DataGridView1.Visible = False
            Megagrid.Visible = False
            PanelAcerca.Visible = False
            TusMac.Visible = True

            ' This local ruta shadows the class field, which still points at data.db.
            Dim ruta As String = Environment.GetEnvironmentVariable("TEMP") & "\fichero.txt"

            If System.IO.File.Exists(ruta) = True Then
                Dim objReader1 As New System.IO.StreamReader(ruta)
                Dim ListaCompleta As String
                ' First pass: every line is echoed followed by a blank line, after two leading
                ' blank lines.
                ListaCompleta = vbCrLf & vbCrLf
                Do While objReader1.Peek() <> -1
                    ListaCompleta = ListaCompleta & objReader1.ReadLine() & vbCrLf & vbCrLf
                Loop

                If ingles = False Then
                    Lestado.Text = "Se han cargado las interfaces del sistema correctamente."
                Else
                    Lestado.Text = "The system interfaces have been loaded successfully."

                End If

                TusMac.Text = ListaCompleta

                objReader1.Close()

            End If


            ' The text from the first pass is cleared here, and the second pass rebuilds TusMac
            ' from the same file in a column layout.
            TusMac.Text = ""

            ' valores holds up to 100001 reshaped lines indexed by ni, which counts only the lines
            ' kept.
            Dim valores(100000) As String, ni As Integer = 0

            If System.IO.File.Exists(ruta) = True Then

                Dim objReader2 As New System.IO.StreamReader(ruta)
                Do While objReader2.Peek() <> -1
                    Dim x2 As String = objReader2.ReadLine()

                    ' Blank lines and column-header lines are dropped; a blank line seen before
                    ' any kept line also prepends the table heading.
                    If x2 = "" Or x2.Contains("Dir") Then

                        If (x2 = "") And ni = 0 Then
                            If ingles = False Then
                                TusMac.Text = " |----- Interfaz ----- |  -------Dirección física -------| ----- Tipo -------|" & vbCrLf & TusMac.Text
                            Else
                                TusMac.Text = " |----- Interface ----- |  -------Physical address -------| ----- Type -------|" & vbCrLf & TusMac.Text
                            End If
                        End If

                    Else

                        valores(ni) = x2

                        ' Runs of five spaces and the "---" separator become pipes, then doubled
                        ' pipes collapse and spaces after pipes are trimmed; the order matters
                        ' because the trimming steps only see pipes made by the earlier ones.
                        valores(ni) = Replace(valores(ni), "     ", "|")
                        valores(ni) = Replace(valores(ni), "---", "|")
                        valores(ni) = Replace(valores(ni), "  Dir", "Dir")
                        valores(ni) = Replace(valores(ni), "||", "|")
                        valores(ni) = Replace(valores(ni), "�", "á")
                        valores(ni) = Replace(valores(ni), "Direccián", "Dirección")
                        valores(ni) = Replace(valores(ni), "|   ", "|")
                        valores(ni) = Replace(valores(ni), "|   ", "|")
                        valores(ni) = Replace(valores(ni), "|  ", "|")
                        valores(ni) = Replace(valores(ni), "| ", "|")
                        valores(ni) = Replace(valores(ni), "fásica", "física")


                        valores(ni) = Replace(valores(ni), "|", "  |  ")
                        ' A line starting with "Int" gets a line break in front of it, which sets
                        ' each adapter's block apart. A line shorter than three characters makes
                        ' Substring throw, and the outer Catch then ends the listing.
                        If valores(ni).Substring(0, 3) = "Int" Then valores(ni) = vbCrLf & valores(ni)

                        If valores(ni).Substring(0, 3) = "Int" Then
                            If ni > 2 Then
                                TusMac.Text = TusMac.Text & valores(ni) & vbCrLf & vbCrLf
                            Else
                                TusMac.Text = TusMac.Text & valores(ni) & vbCrLf & vbCrLf
                            End If
                        Else
                            TusMac.Text = TusMac.Text & valores(ni) & vbCrLf
                        End If

                        ni = ni + 1

                    End If

                Loop

                objReader2.Close()

            End If


            ' The timestamp is written even when fichero.txt was absent, since it sits outside
            ' both file checks.
            If ingles = False Then
                Lestado.Text = "Se han cargado las interfaces del sistema correctamente. Actualizado a " & Date.Now
            Else
                Lestado.Text = "The system interfaces have been loaded successfully. Updated to " & Date.Now
            End If

        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Every view is hidden first; the grid is only reloaded when CGuardarEnBase is unchecked.
    ''' </summary>
    Private Sub RibbonTab1_ActiveChanged(sender As Object, e As EventArgs) Handles RibbonTab1.ActiveChanged

        PanelAcerca.Visible = False
        DataGridView2.Visible = False
        Panelgrid2.Visible = False
        Megagrid.Visible = False
        TusMac.Visible = False
        PanelOpciones.Visible = False
        RichTextBox1.Visible = False

        If CGuardarEnBase.Checked = False Then

            Dim DataAdapter1 As New SQLite.SQLiteDataAdapter
            Dim DataTable1 As New DataTable
            Dim Consulta1 As String
            Dim cmd As SQLiteCommand

            Dim total As Integer

            Try

                ' Reassigns the shared connection; if opening or querying fails, it is closed and
                ' DataGridView1 stays hidden.
                ruta = System.Windows.Forms.Application.StartupPath + "\data.db"
                sqlite_conn = New SQLite.SQLiteConnection("Data Source=" + ruta + ";Version=3;")
                sqlite_conn.Open()

                Consulta1 = "SELECT * FROM MACs ORDER BY CompanyName DESC;"
                cmd = New SQLiteCommand(Consulta1, sqlite_conn)
                DataAdapter1.SelectCommand = cmd
                ' Fill loads every MACs row, sorted by company name in descending order, into a
                ' table bound to DataGridView1.
                DataAdapter1.Fill(DataTable1)
                DataGridView1.DataSource = DataTable1
                Dim myreader As SQLiteDataReader = cmd.ExecuteReader()
                myreader.Close()

            Catch ex As Exception
                If Not IsNothing(sqlite_conn) Then sqlite_conn.Close()
                Return
            End Try

            DataGridView1.Visible = True

            ' The count comes from a separate query on the still-open connection, so it reflects
            ' the table itself.
            Using Command As SQLiteCommand = sqlite_conn.CreateCommand()

                Command.CommandText = "SELECT COUNT(*) FROM MACs;"
                total = Convert.ToInt32(Command.ExecuteScalar())

            End Using

            ' Both language branches set the same widths and alternating colour and differ only in
            ' header and status texts; each column name looked up must exist in the bound table or
            ' Item throws.
            If ingles = False Then

                DataGridView1.Columns.Item("oui").HeaderText = "OUI / MAC"
                DataGridView1.Columns.Item("isPrivate").HeaderText = "PRIV."
                DataGridView1.Columns.Item("Companyname").HeaderText = "FABRICANTE"
                DataGridView1.Columns.Item("companyaddress").HeaderText = "DIRECCION"
                DataGridView1.Columns.Item("countrycode").HeaderText = "COD. PAIS"
                DataGridView1.Columns.Item("assignmentBlocksize").HeaderText = "BLOQUE ASIGNACION"
                DataGridView1.Columns.Item("datecreated").HeaderText = "FECHA CREACION"
                DataGridView1.Columns.Item("dateupdated").HeaderText = "FECHA ACTUALIZACION"

                DataGridView1.Columns.Item("companyaddress").Width = 283
                DataGridView1.Columns.Item("isPrivate").Width = 40
                DataGridView1.Columns.Item("countrycode").Width = 50
                DataGridView1.Columns.Item("Companyname").Width = 180
                DataGridView1.Columns.Item("assignmentBlocksize").Width = 85

                DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
                Lestado.Text = "Se han contabilizado " & total & " en la base de datos mundial de OUIs"
            Else
                DataGridView1.Columns.Item("oui").HeaderText = "OUI / MAC"
                DataGridView1.Columns.Item("isPrivate").HeaderText = "PRIV."
                DataGridView1.Columns.Item("Companyname").HeaderText = "COMPANY"
                DataGridView1.Columns.Item("companyaddress").HeaderText = "ADDRESS"
                DataGridView1.Columns.Item("countrycode").HeaderText = "COUNTRY"
                DataGridView1.Columns.Item("assignmentBlocksize").HeaderText = "ASSIGNMENT BLOCK"
                DataGridView1.Columns.Item("datecreated").HeaderText = "DATE CREATED"
                DataGridView1.Columns.Item("dateupdated").HeaderText = "DATE UPDATED"

                DataGridView1.Columns.Item("companyaddress").Width = 283
                DataGridView1.Columns.Item("isPrivate").Width = 40
                DataGridView1.Columns.Item("countrycode").Width = 50
                DataGridView1.Columns.Item("Companyname").Width = 180
                DataGridView1.Columns.Item("assignmentBlocksize").Width = 85

                DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
                Lestado.Text = "There are " & total & " into the OUIS database."
            End If


            sqlite_conn.Close()

        End If

    End Sub

    ''' <summary>
    ''' Copies the MACs rows into the Megagrid control through the shared sqlite_conn, so that field
    ''' must already hold a connection to data.db; the adapter opens and closes it itself if it is
    ''' closed.
    ''' </summary>
    Private Sub pruebas()

        Dim x As Integer
        Dim i As Integer
        Dim lista As ArrayList = New ArrayList
        Dim DataTable2 As New DataTable
        Dim DataAdapter2 As SQLite.SQLiteDataAdapter

        DataAdapter2 = New SQLite.SQLiteDataAdapter("SELECT * FROM MACs ORDER BY CompanyName DESC;", sqlite_conn)
        DataAdapter2.Fill(DataTable2)
        x = 0
        i = 0

        Megagrid.ConfigureAllGrids()
        Megagrid.RowHeight = 22
        Megagrid.RowsCount = DataTable2.Rows.Count

        Dim C As DataRow
        Dim D As DataColumn

        ' Each row becomes a Row whose CellsArr holds every column value as text at its ordinal;
        ' Convert.ToString turns DBNull into an empty string.
        For Each C In DataTable2.Rows
            Dim filaDatos As New Row
            filaDatos.CellsArr = New String(DataTable2.Columns.Count - 1) {}
            For Each D In DataTable2.Columns
                filaDatos.CellsArr(D.Ordinal) = Convert.ToString(C(D.ColumnName))
            Next
            lista.Add(filaDatos)
        Next

        Dim CellStr As String()
        Dim m As Integer

        For m = 0 To lista.Count - 1
            Dim fila = DirectCast(lista(m), Row)
            Megagrid.ConfigureRow(-1, m, 2000, False)
            CellStr = fila.CellsArr
            i = 0

            ' The upper bound Length - 2 leaves out the last column: with eight columns, cells 0
            ' to 6 are written.
            For j As Integer = 0 To CellStr.Length - 1 - 1 Step 1
                Dim str = CellStr(j)
                str = str.Trim
                Megagrid.ConfigureCellText(-1, -1, x, i, str, False, "", False, "", False, "", False, 1, 2, -1)
                i += 1
            Next

            x += 1
        Next

        ' RowsCount is set again to the number of rows written, which equals the table's row
        ' count.
        Megagrid.RowsCount = x

    End Sub

    ''' <summary>
    ''' Resets to the Megagrid view; while CGuardarEnBase is checked, the database tab stays
    ''' disabled.
    ''' </summary>
    Private Sub RibbonTab2_ActiveChanged(sender As Object, e As EventArgs) Handles RibbonTab2.ActiveChanged

        Try
            TusMac.Visible = False
            DataGridView1.DataSource = Nothing
            DataGridView2.DataSource = Nothing
            DataGridView2.Visible = False
            DataGridView1.Visible = False
            RichTextBox1.Visible = False
            Megagrid.Visible = True
            PanelAcerca.Visible = False

            If CGuardarEnBase.Checked = True Then
                RibbonTab1.Enabled = False
            Else
                RibbonTab1.Enabled = True
            End If
            ribbonOrbMenuItem1_Click(sender, e)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shared handler for OutputDataReceived; it appends each non-empty line to the shared
    ''' processOutput builder, which CrearFicheroMacs replaces before starting the process.
    ''' </summary>
    Private Shared Sub OutputHandler(ByVal sendingProcess As Object, ByVal outLine As DataReceivedEventArgs)
        ' Collect the command output.
        If (Not String.IsNullOrEmpty(outLine.Data)) Then
            ' Add the text to the collected output.
            processOutput.AppendLine(outLine.Data)
        End If
    End Sub

    ''' <summary>
    ''' Runs arp -a through cmd.exe, with the shell redirecting the output into fichero.txt; the
    ''' file lands in %TEMP% because that is the working directory.
    ''' </summary>
    Private Sub CrearFicheroMacs()

        Try

            Dim sProceso As New System.Diagnostics.Process

            ' A fresh builder on each run keeps OutputHandler from appending to the output of an
            ' earlier run.
            processOutput = New System.Text.StringBuilder
            Dim orden As String = "/C arp.exe -a>fichero.txt"
            Dim processInfo As New ProcessStartInfo()

            'ProcessWindowStyle.Minimized | Maximizada | Normal | Hidden

            processInfo.WindowStyle = ProcessWindowStyle.Hidden
            With processInfo
                .WorkingDirectory = Environment.GetEnvironmentVariable("TEMP")
                .Verb = "runas"
                .FileName = "cmd.exe"
                .Arguments = orden

                ' Redirecting standard streams requires UseShellExecute to be False, which also
                ' allows the hidden, windowless launch.
                .RedirectStandardOutput = True
                .RedirectStandardError = True
                .RedirectStandardInput = True
                ' Set UseShellExecute to false for redirection.
                .UseShellExecute = False
                .WindowStyle = ProcessWindowStyle.Hidden
                .CreateNoWindow = True

            End With

            sProceso.StartInfo = processInfo

            '''''   Añadimos un handler para que lea el canal de salida ( arp ) 
            AddHandler sProceso.OutputDataReceived, AddressOf OutputHandler


            ' BeginOutputReadLine must follow Start, and WaitForExit blocks the UI thread until
            ' cmd finishes.
            sProceso.Start()

            '''''  Leemos la salida de arp  -a y la introducimos en processOutput
            sProceso.BeginOutputReadLine()
            ' Waits until cmd has finished, so fichero.txt is read whole.
            sProceso.WaitForExit()

            Dim ruta As String = Environment.GetEnvironmentVariable("TEMP") & "\fichero.txt"

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ''''''  Comprobamos si ha generado el fichero txt.
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            Dim valores(100000) As String, ni As Integer = 0

            If System.IO.File.Exists(ruta) = True Then

                Dim objReader2 As New System.IO.StreamReader(ruta)
                Do While objReader2.Peek() <> -1
                    Dim x2 As String = objReader2.ReadLine()

                    If x2 = "" Or x2.Contains("Dir") Then
                    Else
                        valores(ni) = x2

                        ' Unlike the display pass, this one first turns the hyphens of MAC
                        ' addresses into colons, then applies the same pipe normalization.
                        valores(ni) = Replace(valores(ni), "-", ":")
                        valores(ni) = Replace(valores(ni), "     ", "|")
                        valores(ni) = Replace(valores(ni), "---", "|")
                        valores(ni) = Replace(valores(ni), "  Dir", "Dir")
                        valores(ni) = Replace(valores(ni), "||", "|")
                        valores(ni) = Replace(valores(ni), "�", "á")
                        valores(ni) = Replace(valores(ni), "Direccián", "Dirección")
                        valores(ni) = Replace(valores(ni), "|   ", "|")
                        valores(ni) = Replace(valores(ni), "|   ", "|")
                        valores(ni) = Replace(valores(ni), "|  ", "|")
                        valores(ni) = Replace(valores(ni), "| ", "|")
                        valores(ni) = Replace(valores(ni), "fásica", "física")

                        ni = ni + 1

                    End If

                Loop

                objReader2.Close()

            End If

        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Turns fichero.txt into %TEMP%\FicheroCargar.txt: one pipe-separated record per interface
    ''' line and per ARP entry, with each entry's vendor looked up in data.db.
    ''' </summary>
    Private Sub preparafichero()

        Dim ruta As String = Environment.GetEnvironmentVariable("TEMP") & "\fichero.txt"
        Dim valores() As String, ni As Integer = 0

        If System.IO.File.Exists(ruta) = True Then

            Dim objReader2 As New System.IO.StreamReader(ruta)
            Dim a As String = ""
            Dim b As String = ""

            Do While objReader2.Peek() <> -1

                Dim x As String = objReader2.ReadLine()
                ' The array grows by one slot on every line read, but ni advances only when a
                ' record is stored, so a skipped line's slot is overwritten by the next record.
                ReDim Preserve valores(ni)

                ' A blank line becomes "COMODIN" so that Substring(2, 3) below has enough
                ' characters; the marker is then excluded from entry processing.
                If x = "" Then x = "COMODIN"

                ' Lines with "Dir" at positions 2 to 4 are the column headers and are skipped.
                If x.Substring(2, 3) = "Dir" Then
                Else

                    If x.Substring(0, 3) = "Int" Then

                        Dim splitstrings = x.Split(" ")

                        valores(ni) = splitstrings(1) & "|" & splitstrings(3) & "|---|---|---|---"
                        a = splitstrings(1)
                        b = splitstrings(3)

                        ni = ni + 1
                    Else

                        ' Entry lines are only handled after the first interface line, so a and b
                        ' are always set by then.
                        If Not x = "" And ni > 0 And Not x = "COMODIN" Then

                            x = Replace(x, "       ", "|").Trim
                            x = Replace(x, "     ", "|").Trim
                            x = Replace(x, "||", "|").Trim
                            x = Replace(x, "�", "á").Trim
                            x = Replace(x, "-", ":").Trim ''' - a :

                            Dim splitstrings = x.Split("|")
                            Dim DirMAC As String = splitstrings(1).Trim
                            ' The OUI is the first eight characters, upper-cased. For example,
                            ' "aa:bb:cc:dd:ee:ff" becomes "AA:BB:CC".
                            Dim oui As String = DirMAC.Substring(0, 8).ToUpper
                            Dim DataAdapter6 As New SQLiteDataAdapter
                            Dim DataTable6 As New DataTable
                            Dim Consulta6 As String
                            Dim cmd As SQLiteCommand

                            Me.ruta = System.Windows.Forms.Application.StartupPath + "\data.db"
                            Dim Nombre As String
                            Dim Pais As String
                            Dim reader As SQLiteDataReader

                            ' These defaults remain when the lookup finds no row or fails, because
                            ' the Catch below is empty.
                            If ingles = False Then
                                Nombre = "No encontrado"
                                Pais = "Sin identificar"
                            Else
                                Nombre = "No Found"
                                Pais = "No Found"
                            End If

                            Try

                                sqlite_conn = New SQLite.SQLiteConnection("Data Source=" + Me.ruta + ";Version=3;")
                                sqlite_conn.Open()

                                ' The OUI is bound as a parameter wrapped in % wildcards, so it
                                ' matches anywhere in the OUI column; when several rows match, the
                                ' loop below keeps the last one's name and country.
                                Consulta6 = "SELECT companyname,countrycode FROM MACs WHERE OUI LIKE @oui;"
                                cmd = New SQLiteCommand(Consulta6, sqlite_conn)
                                cmd.Parameters.AddWithValue("@oui", "%" & oui & "%")
                                DataAdapter6.SelectCommand = cmd
                                ' Both Fill and ExecuteReader run the query; only the reader's
                                ' values reach the record.
                                DataAdapter6.Fill(DataTable6)
                                reader = cmd.ExecuteReader()

                                Using reader
                                    While reader.Read()
                                        Nombre = reader(0)
                                        Pais = reader(1)
                                    End While
                                End Using

                            Catch ex As Exception

                            Finally
                                ' Closing in Finally releases the shared connection after every
                                ' entry, whether the lookup succeeded or not.
                                If Not IsNothing(sqlite_conn) Then sqlite_conn.Close()
                            End Try


                            ' Seven fields: interface IP, interface index, entry IP, MAC, type,
                            ' vendor name and country.
                            valores(ni) = Trim(a) & "|" & Trim(b) & "|" & splitstrings(0).Trim & "|" & splitstrings(1).Trim & "|" & splitstrings(2).Trim & "|" & Nombre & "|" & Pais

                            ni = ni + 1
                        End If

                    End If

                End If


            Loop
            objReader2.Close()
        End If

        ' The welcome status is shown even when fichero.txt was absent.
        If ingles = False Then
            Lestado.Text = "Bienvenid@s a ARPW:N. Se ha iniciado el entono de forma correcta. Se ha cargado la tabla de ARP del sistema. Consulta actualizada a " & Date.Now
        Else
            Lestado.Text = "Welcome to ARPW:N. The environment has started correctly. The system ARP table has been loaded. Consultation updated to " & Date.Now
        End If


        ' If fichero.txt was absent, valores is still Nothing and WriteAllLines throws an
        ' ArgumentNullException, which this method does not catch.
        Dim rutafin As String = Environment.GetEnvironmentVariable("TEMP") & "\FicheroCargar.txt"
        System.IO.File.WriteAllLines(rutafin, valores)

    End Sub


End Class
