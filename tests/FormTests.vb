''' <summary>About, help, options, language, orb style, exit and the view switches.</summary>
Public Class FormTests

    <Fact>
    Public Sub AboutShowsThePanelAndTheAuthor()
        Using f = Start()
            ' The about entry on the orb menu brings PanelAcerca to the front, and its status
            ' label starts with the author credit.
            C(f, "ribbonOrbMenuItem2").PerformClick()
            Assert.Equal("PanelAcerca", Shown(f))
            Assert.StartsWith("Desarrollado por", C(f, "Lestado").Text)
            ' Leaving for RibbonTab4 and coming back to RibbonTab3 must bring the about panel to
            ' the front again, as the next assertion checks. ClickTab finds the header button
            ' whose text equals the tab's text.
            ClickTab(f, "RibbonTab4")
            ClickTab(f, "RibbonTab3")
            Assert.Equal("PanelAcerca", Shown(f))
        End Using
    End Sub

    <Fact>
    Public Sub HelpShowsTheHelpText()
        Using f = Start()
            ClickTab(f, "RibbonTab3")
            ' The help button lives on RibbonTab3, so that tab is opened first. Help shares
            ' PanelAcerca with the about view and differs only in that RichTextBox1 is made
            ' visible.
            C(f, "RibbonButton25").PerformClick()
            Assert.Equal("PanelAcerca", Shown(f))
            Assert.True(C(f, "RichTextBox1").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub OptionsOpenAndCloseWithANewQuery()
        Using f = Start()
            C(f, "RibbonOrbMenuItem11").PerformClick()
            Assert.Equal("PanelOpciones", Shown(f))
            ' Deleting the file first means the Exists check after Button4 can only pass if
            ' closing the options wrote the file anew. TempFile builds the path from the TEMP
            ' environment variable.
            IO.File.Delete(TempFile("FicheroCargar.txt"))
            C(f, "Button4").PerformClick()
            Assert.Equal("Megagrid", Shown(f))
            Assert.True(IO.File.Exists(TempFile("FicheroCargar.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub LanguageSwitchesToEnglishAndBack()
        Using f = Start()
            ' PictureBox has no PerformClick, so ClickOn raises its Click through the protected
            ' OnClick method.
            ClickOn(C(f, "PictureBox4"))
            Assert.Equal("New query", C(f, "ribbonOrbMenuItem1").Text)
            Assert.Equal("Advanced ARP", C(f, "RibbonTab2").Text)
            ' The column's Name, not only its header text, changes with the language: "INTERFAZ"
            ' in Spanish and "INTERFACE" in English.
            Assert.Equal("INTERFACE", C(f, "DataGridView2").Columns(0).Name)
            Assert.StartsWith("Welcome to ", C(f, "Lestado").Text)
            ClickOn(C(f, "PictureBox3"))
            Assert.Contains("El ARP gratuito, gráfico y sencillo", f.Text)
            Assert.Equal("INTERFAZ", C(f, "DataGridView2").Columns(0).Name)
        End Using
    End Sub

    <Fact>
    Public Sub OrbStyleFollowsTheChosenStyle()
        Using f = Start()
            Dim combo As ComboBox = C(f, "ComboBox1")
            ' Each tuple pairs a ComboBox1 index with the orb style it must give. Setting
            ' SelectedIndex raises the change handler at once, so ribbon1 can be checked right
            ' after.
            For Each pair In {(0, RibbonOrbStyle.Office_2013), (1, RibbonOrbStyle.Office_2010), (2, RibbonOrbStyle.Office_2007)}
                combo.SelectedIndex = pair.Item1
                Assert.Equal(pair.Item2, C(f, "ribbon1").OrbStyle)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ExitAsksAndClosesOnlyOnOk()
        Using f = Start()
            ' Answering gives the first message box Cancel, and Assert.Single requires exactly one
            ' box. After Cancel the window must still be visible.
            Assert.Single(Answering(Sub() C(f, "ribbonOrbMenuItem3").PerformClick(), DialogResult.Cancel))
            Assert.True(f.Visible)
            Assert.Single(Answering(Sub() C(f, "ribbonOrbMenuItem3").PerformClick(), DialogResult.OK))
            ' After OK, a form that is either disposed or hidden is accepted. The Using block
            ' disposes it in any case.
            Assert.True(f.IsDisposed OrElse Not f.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub EachSwitchShowsTheViewItNames()
        Using f = Start()
            ClickTab(f, "RibbonTab4")
            Assert.Equal("TusMac", Shown(f))
            ClickTab(f, "RibbonTab2")
            Assert.Equal("Megagrid", Shown(f))
            ' From the about panel, Button1 returns to Megagrid.
            C(f, "ribbonOrbMenuItem2").PerformClick()
            C(f, "Button1").PerformClick()
            Assert.Equal("Megagrid", Shown(f))
            ' Tarp gets the text "zz" before RibbonButton14 is pressed, and the view must switch
            ' to Panelgrid2. Button2 then returns to Megagrid.
            C(f, "Tarp").TextBoxText = "zz"
            C(f, "RibbonButton14").PerformClick()
            Assert.Equal("Panelgrid2", Shown(f))
            C(f, "Button2").PerformClick()
            Assert.Equal("Megagrid", Shown(f))
            ' Hover calls OnMouseEnter on the item's View, without any click. That alone must show
            ' PanelAcerca with the item's description in Lestado.
            Hover(C(f, "ribbonOrbMenuItem1"))
            Assert.Equal("PanelAcerca", Shown(f))
            Assert.Equal("Realiza otra consulta a la tabla ARP local del sistema.", C(f, "Lestado").Text)
        End Using
    End Sub
End Class
