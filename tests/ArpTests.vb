Imports System.Data.SQLite

''' <summary>The start and the ARP table, and the rules they rest on.</summary>
Public Class ArpTests

    <Fact>
    Public Sub StartOpensTheWindowWithTheArpGridLoaded()
        Dim boxes As New List(Of String)
        Using f = Start(boxes)
            Assert.Empty(boxes)
            Assert.Contains("ver 0.22t", f.Text)
            Assert.Equal("ver 0.22t", C(f, "Label2").Text)
            Assert.Equal("Megagrid", Shown(f))
            Assert.Equal(IO.File.ReadAllLines(TempFile("FicheroCargar.txt")).Length, MegaRows(f).Count)
            Assert.StartsWith("Bienvenid@s a ", C(f, "Lestado").Text)
        End Using
    End Sub

    <PeerFact>
    Public Sub NewQueryListsEachNeighbourWithItsMakerAndCountry()
        Using f = Start()
            Assert.Empty(Answering(Sub() C(f, "ribbonOrbMenuItem1").PerformClick()))
            Dim lines = IO.File.ReadAllLines(TempFile("FicheroCargar.txt"))
            Dim iface = lines.First(Function(l) l.StartsWith("198.51.100.2|0x"))
            Dim index = iface.Split("|"c)(1)
            Assert.Equal("198.51.100.2|" & index & "|---|---|---|---", iface)
            Assert.Contains("198.51.100.2|" & index & "|198.51.100.1|00:00:0c:12:34:56|dinámico|Cisco Systems, Inc|US", lines)
            Assert.Contains("198.51.100.2|" & index & "|198.51.100.9|02:00:00:00:00:09|estático|No encontrado|Sin identificar", lines)
            Assert.Contains("198.51.100.2|" & index & "|198.51.100.20|00:00:20:aa:bb:cc|estático|DATAINDUSTRIER DIAB AB|SE", lines)
            Assert.Equal(lines.ToList(), MegaRows(f))
            Assert.Equal(lines.Select(Function(l) If(l.EndsWith("|---"), l & "|", l)).ToList(), Rows(C(f, "DataGridView2")))
            Assert.Equal("---", C(f, "R1").Text)
            Assert.Equal(lines(1).Split("|"c)(3), C(f, "R2").Text)
        End Using
    End Sub

    <PeerFact>
    Public Sub SavedQueryAfterAFilterStoresEveryArpRow()
        Using f = Start()
            Dim count = Function(where As String) As Long
                            Using db As New SQLiteConnection("Data Source=" & IO.Path.Combine(Application.StartupPath, "data.db"))
                                db.Open()
                                Return CLng(New SQLiteCommand("SELECT COUNT(*) FROM historicoARP WHERE " & where, db).ExecuteScalar())
                            End Using
                        End Function
            C(f, "Tarp").TextBoxText = "00:00:0c"
            C(f, "RibbonButton14").PerformClick()
            ClickTab(f, "RibbonTab1")
            ClickTab(f, "RibbonTab2")
            Dim before = count("1")
            Dim diab = "mac = '00:00:20:aa:bb:cc' AND fabricante = 'DATAINDUSTRIER DIAB AB' AND pais = 'SE'"
            Dim beforeDiab = count(diab)
            C(f, "CGuardarEnBase").Checked = True
            Assert.Empty(Answering(Sub() C(f, "ribbonOrbMenuItem1").PerformClick()))
            Dim rows = IO.File.ReadAllLines(TempFile("FicheroCargar.txt")).Length
            Assert.Equal(rows, C(f, "DataGridView2").Rows.Count)
            Assert.Equal(before + rows, count("1"))
            Assert.Equal(beforeDiab + 1, count(diab))
            Assert.StartsWith("Se ha procedido a guardar " & rows & " registros", C(f, "Lestado").Text)
        End Using
    End Sub

    <PeerFact>
    Public Sub FilterByMacShowsTheMatchingRows()
        Using f = Start()
            C(f, "Tarp").TextBoxText = "00:00:0c"
            C(f, "RibbonButton14").PerformClick()
            Assert.Equal("Panelgrid2", Shown(f))
            Assert.Equal(1, C(f, "DataGridView2").Rows.Count)
            Assert.Equal("Se ha vuelto a mostrar los resultados de la tabla ARP", C(f, "Lestado").Text)
        End Using
    End Sub

    <PeerFact>
    Public Sub FilterByInterfaceShowsItsRowsInBothLanguages()
        Using f = Start()
            Dim expected = IO.File.ReadAllLines(TempFile("FicheroCargar.txt")).Count(Function(l) l.StartsWith("198.51.100.2|"))
            For Each search In {("", "10.9.9.9", 0), ("00:00:0c", "198.51.100.2", expected)}
                C(f, "Tarp").TextBoxText = search.Item1
                C(f, "Tinterfaz").TextBoxText = search.Item2
                C(f, "RibbonButton13").PerformClick()
                Assert.Equal("Panelgrid2", Shown(f))
                Assert.Equal(search.Item3, C(f, "DataGridView2").Rows.Count)
            Next
            Assert.Equal("Se ha vuelto a mostrar los resultados de la tabla ARP", C(f, "Lestado").Text)
            Assert.Empty(Answering(Sub() ClickOn(C(f, "PictureBox4"))))
            Assert.Empty(Answering(Sub() C(f, "RibbonButton13").PerformClick()))
            Assert.Equal(expected, C(f, "DataGridView2").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub EmptyBoxesAskForInputInsteadOfRunning()
        Using f = Start()
            For Each button In {"RibbonButton14", "RibbonButton13"}
                C(f, "Lestado").Text = ""
                C(f, button).PerformClick()
                Assert.Equal("No ha indicado ningún criterio para realizar la búsqueda.", C(f, "Lestado").Text)
                Assert.Equal("Megagrid", Shown(f))
            Next
            C(f, "RibbonButton9").PerformClick()
            Assert.Equal("No ha indicado una dirección IP. Ejemplo: 192.168.1.1", C(f, "Lestado").Text)
            For Each destino In {"", "a b"}
                C(f, "Ttrace").TextBoxText = destino
                Assert.Equal({"Por favor, inserte una dirección, ejemplo: google.es"}, Answering(Sub() C(f, "RibbonButton12").PerformClick()))
            Next
        End Using
    End Sub

    <PeerFact>
    Public Sub FilterExpressionsFollowTheirOption()
        Using f = Start()
            Dim grid As DataGridView = C(f, "DataGridView2")
            Dim filter = Function(column As String, text As String, o As inicio.Inicio.e_FILTER_OPTION) f.Filtrar_DataGridView(column, text, C(f, "BindingSource1"), grid, o)
            Dim all = grid.Rows.Count
            Assert.Equal(1, filter("MAC", "00:00:0C", inicio.Inicio.e_FILTER_OPTION.CADENA_QUE_CONTENGA))
            Assert.Equal(all - 1, filter("MAC", "00:00:0c", inicio.Inicio.e_FILTER_OPTION.CADENA_QUE_NO_CONTENGA))
            Assert.Equal(1, filter("DIRECCION", "198.51.100.1", inicio.Inicio.e_FILTER_OPTION.CADENA_IGUAL))
            Assert.Equal(all, filter("INTERFAZ", "198.51", inicio.Inicio.e_FILTER_OPTION.CADENA_QUE_COMIENCE_CON))
            Assert.Equal(0, filter("INTERFAZ", "198.51", inicio.Inicio.e_FILTER_OPTION.CADENA_QUE_NO_COMIENCE_CON))
            Assert.Equal(all, filter("MAC", "x", inicio.Inicio.e_FILTER_OPTION.SIN_FILTRO))
            Dim quoted = 1
            Assert.Empty(Answering(Sub() quoted = filter("MAC", "o'x", inicio.Inicio.e_FILTER_OPTION.CADENA_QUE_CONTENGA)))
            Assert.Equal(0, quoted)
            Dim boxes = Answering(Sub() quoted = filter("NOPE", "x", inicio.Inicio.e_FILTER_OPTION.CADENA_IGUAL))
            Assert.Single(boxes)
            Assert.Equal(0, quoted)
        End Using
    End Sub

    <PeerFact>
    Public Sub TickingARowResolvesItsNamesAfterAFilterAndInEnglish()
        Using f = Start()
            C(f, "Tarp").TextBoxText = "00:00:0c"
            C(f, "RibbonButton14").PerformClick()
            ClickOn(C(f, "Button2"))
            Dim grid = Function() CType(CType(C(f, "Megagrid"), Control).Controls(0), DataGridView)
            Dim row = MegaRows(f).FindIndex(Function(r) r.Contains("|198.51.100.1|"))
            Dim click = Sub() GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid(), {New DataGridViewCellEventArgs(0, row)})
            Assert.Equal({"El nombre de la interfaz es: host.inicio y el de la dirección es: peer.inicio"}, Answering(click))
            Assert.False(CBool(grid().Rows(row).Cells(0).Value))
            Assert.Equal("Se han resuelto las direcciones de la interfaz host.inicio y de la dirección peer.inicio", C(f, "Lestado").Text)
            Assert.Empty(Answering(Sub() ClickOn(C(f, "PictureBox4"))))
            Assert.Equal({"The name of the interface is: host.inicio and the address is: peer.inicio"}, Answering(click))
        End Using
    End Sub

    <Fact>
    Public Sub PruebasLaysEachMacsRowOutInTheGrid()
        Using f = Start(), db As New SQLiteConnection("Data Source=:memory:")
            db.Open()
            Call New SQLiteCommand("CREATE TABLE MACs (oui, CompanyName, countrycode); INSERT INTO MACs VALUES ('00:00:0C', 'Cisco', 'US'), ('00:00:20', 'DIAB', 'SE');", db).ExecuteNonQuery()
            Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
            GetType(inicio.Inicio).GetField("sqlite_conn", flags).SetValue(f, db)
            GetType(inicio.Inicio).GetMethod("pruebas", flags).Invoke(f, Nothing)
            Assert.Equal({"00:00:20|DIAB", "00:00:0C|Cisco"}, MegaRows(f).Select(Function(r) String.Join("|", r.Split("|"c).Take(2))))
        End Using
    End Sub

    <PeerFact>
    Public Sub ClassicViewShowsArpAsATextTable()
        Using f = Start()
            C(f, "RibbonButton5").PerformClick()
            Assert.Equal("TusMac", Shown(f))
            Dim text As String = C(f, "TusMac").Text
            Assert.StartsWith(" |----- Interfaz ----- |  -------Dirección física -------| ----- Tipo -------|", text)
            Assert.Contains(vbCrLf & "Interfaz: 198.51.100.2   |  0x", text)
            Assert.Contains("198.51.100.1  |  00-00-0c-12-34-56  |  dinámico", text)
        End Using
    End Sub

    <PeerFact>
    Public Sub ClearCacheFlushesTheNeighbourTableOnlyWhenConfirmed()
        Using f = Start()
            Assert.Single(Answering(Sub() C(f, "RibbonButton3").PerformClick(), DialogResult.No))
            Assert.Equal("Se ha cancelado la acción de borrado ARP.", C(f, "Lestado").Text)
            Assert.Contains("198.51.100.1 dev inicio0 lladdr", Run("ip", "-4 neigh show"))
            Dim boxes = Answering(Sub() C(f, "RibbonButton3").PerformClick(), DialogResult.Yes)
            Assert.Equal("Se ha borrado la cache local ARP (Address Resolution Protocol) correctamente.", boxes(1))
            Assert.DoesNotContain("198.51.100.1 dev inicio0 lladdr", Run("ip", "-4 neigh show"))
            Assert.Contains("198.51.100.9 dev inicio0 lladdr", Run("ip", "-4 neigh show"))
        End Using
    End Sub
End Class
