''' <summary>The worldwide OUI database: the full list, the searches and the update check.</summary>
Public Class OuiTests

    ''' <summary>
    ''' Column reads one named column of DataGridView1 as strings, and Convert.ToString turns an
    ''' empty cell into "".
    ''' </summary>
    Private Shared Function Column(f As inicio.Inicio, name As String) As List(Of String)
        Dim grid As DataGridView = C(f, "DataGridView1")
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) Convert.ToString(r.Cells(name).Value)).ToList()
    End Function

    <Fact>
    Public Sub OuiTabListsTheWholeDatabaseWithItsCount()
        Using f = Start()
            ClickTab(f, "RibbonTab1")
            Assert.Equal("DataGridView1", Shown(f))
            Dim rows = Column(f, "oui")
            ' The threshold only checks that the full list loaded. The status text must quote the
            ' exact row count.
            Assert.True(rows.Count > 30000)
            Assert.Contains("00:00:0C", rows)
            Assert.Equal("Se han contabilizado " & rows.Count & " en la base de datos mundial de OUIs", C(f, "Lestado").Text)
            ' Columns are keyed by Companyname while the header shows FABRICANTE.
            Assert.Equal("FABRICANTE", C(f, "DataGridView1").Columns("Companyname").HeaderText)
        End Using
    End Sub

    <Fact>
    Public Sub OuiTabIsDisabledWhileQueriesAreSaved()
        Using f = Start()
            ' With CGuardarEnBase checked, the test leaves and returns to RibbonTab2 so the tabs
            ' are re-evaluated. RibbonTab1 must then be disabled, and clicking its header must
            ' leave Megagrid in front.
            C(f, "CGuardarEnBase").Checked = True
            ClickTab(f, "RibbonTab4")
            ClickTab(f, "RibbonTab2")
            Assert.False(C(f, "RibbonTab1").Enabled)
            ClickTab(f, "RibbonTab1")
            Assert.Equal("Megagrid", Shown(f))
        End Using
    End Sub

    <Fact>
    Public Sub SearchByOuiFindsThatPrefix()
        Using f = Start()
            ClickTab(f, "RibbonTab1")
            C(f, "RporOUI").TextBoxText = "00:00:0C"
            C(f, "RibbonButton15").PerformClick()
            ' Searching for the prefix 00:00:0C must give exactly one row, and the count 1 appears
            ' in the status text.
            Assert.Equal({"Cisco Systems, Inc"}, Column(f, "Companyname"))
            Assert.Equal("Se han contabilizado en la búsqueda por OUI 1 en la base de datos mundial de OUIs", C(f, "Lestado").Text)
        End Using
    End Sub

    <Fact>
    Public Sub SearchByMakerFindsEveryRowOfIt()
        Using f = Start()
            ClickTab(f, "RibbonTab1")
            C(f, "Porfabricante").TextBoxText = "Cisco"
            C(f, "RibbonButton16").PerformClick()
            Dim makers = Column(f, "Companyname")
            Assert.True(makers.Count > 100)
            ' The match is checked case-insensitively, so every maker containing Cisco in any
            ' casing passes.
            Assert.All(makers, Sub(m) Assert.Contains("cisco", m.ToLowerInvariant()))
            Assert.Equal("Se han contabilizado en la búsqueda por FABRICANTE " & makers.Count & " en la base de datos mundial de OUIs", C(f, "Lestado").Text)
        End Using
    End Sub

    <Fact>
    Public Sub SearchByCountryFindsEveryRowOfIt()
        Using f = Start()
            ClickTab(f, "RibbonTab1")
            C(f, "Porpais").TextBoxText = "ES"
            C(f, "RibbonButton17").PerformClick()
            Dim countries = Column(f, "countrycode")
            Assert.True(countries.Count > 10)
            ' Every row of the country search must carry exactly the code ES.
            Assert.All(countries, Sub(c) Assert.Equal("ES", c))
            Assert.Equal("Se han contabilizado en la búsqueda por PAIS " & countries.Count & " en la base de datos mundial de OUIs", C(f, "Lestado").Text)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateCheckSaysTheDatabaseIsCurrent()
        Using f = Start()
            ClickTab(f, "RibbonTab1")
            ' The update check shows one message box, answered with Cancel or its only button. Its
            ' text is the whole list returned.
            Assert.Equal({"Se encuentra actualizado a la última versión disponible."}, Answering(Sub() C(f, "RibbonButton2").PerformClick()))
        End Using
    End Sub
End Class
