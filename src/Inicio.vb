Imports System.Threading
Imports NET.MegaGrid
Imports System.Data.SQLite
Imports System.Net.NetworkInformation
Imports System.Data.OleDb
Imports System.Management
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Inicio
    Inherits System.Windows.Forms.RibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' An exception from the container still reaches the caller, but only after the Finally
        ' block below has run.
        Try
            ' Disposing is False when this runs from the finalizer, where other managed objects
            ' may already be finalized, so the container is disposed only on an explicit Dispose.
            ' The container is Nothing when the form holds no non-visual components, hence the
            ' check.
            If disposing AndAlso components IsNot Nothing Then
                ' InitializeComponent creates this container but hands it to none of the controls
                ' it builds, so those controls are released through the form's control tree in
                ' MyBase.Dispose, not here.
                components.Dispose()
            End If
        Finally
            ' Base Dispose runs in Finally so the form and its controls are still released even if
            ' disposing the component container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ribbon1 = New System.Windows.Forms.Ribbon()
        Me.ribbonOrbMenuItem1 = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.ribbonOrbMenuItem2 = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.RibbonOrbMenuItem11 = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.ribbonOrbMenuItem3 = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.ribbonOrbOptionButton1 = New System.Windows.Forms.RibbonOrbOptionButton()
        Me.RibbonOrbOptionButton3 = New System.Windows.Forms.RibbonOrbOptionButton()
        Me.RibbonTab2 = New System.Windows.Forms.RibbonTab()
        Me.RibbonPanel1 = New System.Windows.Forms.RibbonPanel()
        Me.Tarp = New System.Windows.Forms.RibbonComboBox()
        Me.RibbonButton14 = New System.Windows.Forms.RibbonButton()
        Me.Tinterfaz = New System.Windows.Forms.RibbonComboBox()
        Me.RibbonButton13 = New System.Windows.Forms.RibbonButton()
        Me.RibbonPanel7 = New System.Windows.Forms.RibbonPanel()
        Me.RibbonButton5 = New System.Windows.Forms.RibbonButton()
        Me.RibbonButton3 = New System.Windows.Forms.RibbonButton()
        Me.RibbonPanel6 = New System.Windows.Forms.RibbonPanel()
        Me.R1 = New System.Windows.Forms.RibbonLabel()
        Me.R2 = New System.Windows.Forms.RibbonLabel()
        Me.r3 = New System.Windows.Forms.RibbonLabel()
        Me.r4 = New System.Windows.Forms.RibbonLabel()
        Me.r5 = New System.Windows.Forms.RibbonLabel()
        Me.RibbonTab1 = New System.Windows.Forms.RibbonTab()
        Me.RibbonPanel2 = New System.Windows.Forms.RibbonPanel()
        Me.RporOUI = New System.Windows.Forms.RibbonTextBox()
        Me.RibbonButton15 = New System.Windows.Forms.RibbonButton()
        Me.RibbonPanel3 = New System.Windows.Forms.RibbonPanel()
        Me.Porfabricante = New System.Windows.Forms.RibbonTextBox()
        Me.RibbonButton16 = New System.Windows.Forms.RibbonButton()
        Me.RibbonPanel4 = New System.Windows.Forms.RibbonPanel()
        Me.Porpais = New System.Windows.Forms.RibbonTextBox()
        Me.RibbonButton17 = New System.Windows.Forms.RibbonButton()
        Me.RibbonPanel5 = New System.Windows.Forms.RibbonPanel()
        Me.RibbonButton2 = New System.Windows.Forms.RibbonButton()
        Me.RibbonTab4 = New System.Windows.Forms.RibbonTab()
        Me.RibbonPanel11 = New System.Windows.Forms.RibbonPanel()
        Me.RibbonButton6 = New System.Windows.Forms.RibbonButton()
        Me.RibbonPanel12 = New System.Windows.Forms.RibbonPanel()
        Me.RibbonButton7 = New System.Windows.Forms.RibbonButton()
        Me.RibbonPanel13 = New System.Windows.Forms.RibbonPanel()
        Me.RibbonButton8 = New System.Windows.Forms.RibbonButton()
        Me.RibbonPanel14 = New System.Windows.Forms.RibbonPanel()
        Me.Tping = New System.Windows.Forms.RibbonTextBox()
        Me.RibbonButton9 = New System.Windows.Forms.RibbonButton()
        Me.RibbonPanel16 = New System.Windows.Forms.RibbonPanel()
        Me.Tdns = New System.Windows.Forms.RibbonTextBox()
        Me.RibbonButton11 = New System.Windows.Forms.RibbonButton()
        Me.RibbonPanel15 = New System.Windows.Forms.RibbonPanel()
        Me.RibbonButton10 = New System.Windows.Forms.RibbonButton()
        Me.RibbonPanel17 = New System.Windows.Forms.RibbonPanel()
        Me.Ttrace = New System.Windows.Forms.RibbonTextBox()
        Me.RibbonButton12 = New System.Windows.Forms.RibbonButton()
        Me.RibbonPanel9 = New System.Windows.Forms.RibbonPanel()
        Me.RibbonButton4 = New System.Windows.Forms.RibbonButton()
        Me.RibbonPanel10 = New System.Windows.Forms.RibbonPanel()
        Me.RibbonButton1 = New System.Windows.Forms.RibbonButton()
        Me.RibbonTab3 = New System.Windows.Forms.RibbonTab()
        Me.RibbonPanel18 = New System.Windows.Forms.RibbonPanel()
        Me.RibbonButton19 = New System.Windows.Forms.RibbonButton()
        Me.RibbonButton20 = New System.Windows.Forms.RibbonButton()
        Me.RibbonPanel19 = New System.Windows.Forms.RibbonPanel()
        Me.RibbonButton25 = New System.Windows.Forms.RibbonButton()
        Me.RibbonPanel21 = New System.Windows.Forms.RibbonPanel()
        Me.RibbonButton21 = New System.Windows.Forms.RibbonButton()
        Me.RibbonButton24 = New System.Windows.Forms.RibbonButton()
        Me.RibbonPanel23 = New System.Windows.Forms.RibbonPanel()
        Me.RibbonButton22 = New System.Windows.Forms.RibbonButton()
        Me.panelMain = New System.Windows.Forms.Panel()
        Me.PanelAcerca = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.TusMac = New System.Windows.Forms.TextBox()
        Me.Megagrid = New NET.MegaGrid.GridControl()
        Me.Panelgrid2 = New System.Windows.Forms.Panel()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.PanelOpciones = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CGuardarEnBase = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Lestado = New System.Windows.Forms.ToolStripStatusLabel()
        Me.panelMain.SuspendLayout()
        Me.PanelAcerca.SuspendLayout()
        Me.Panelgrid2.SuspendLayout()
        Me.PanelOpciones.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ribbon1
        '
        Me.ribbon1.OrbDropDown.MenuItems.Add(Me.ribbonOrbMenuItem1)
        Me.ribbon1.OrbDropDown.MenuItems.Add(Me.ribbonOrbMenuItem2)
        Me.ribbon1.OrbDropDown.MenuItems.Add(Me.RibbonOrbMenuItem11)
        Me.ribbon1.OrbDropDown.MenuItems.Add(Me.ribbonOrbMenuItem3)
        Me.ribbon1.OrbDropDown.OptionItems.Add(Me.RibbonOrbOptionButton3)
        Me.ribbon1.OrbDropDown.OptionItems.Add(Me.ribbonOrbOptionButton1)
        Me.ribbon1.Tabs.Add(Me.RibbonTab2)
        Me.ribbon1.Tabs.Add(Me.RibbonTab1)
        Me.ribbon1.Tabs.Add(Me.RibbonTab4)
        Me.ribbon1.Tabs.Add(Me.RibbonTab3)
        Me.ribbonOrbMenuItem1.Text = "Nueva consulta"
        Me.ribbonOrbMenuItem2.Text = "Acerca de ..."
        Me.RibbonOrbMenuItem11.Text = "Opciones"
        Me.ribbonOrbMenuItem3.Text = "Salir"
        Me.RibbonOrbOptionButton3.Text = "Blog del autor"
        Me.ribbonOrbOptionButton1.Text = "Cerrar"
        '
        'RibbonTab2
        '
        Me.RibbonTab2.Panels.Add(Me.RibbonPanel1)
        Me.RibbonTab2.Panels.Add(Me.RibbonPanel7)
        Me.RibbonTab2.Panels.Add(Me.RibbonPanel6)
        Me.RibbonTab2.Text = "ARP avanzado"
        Me.RibbonPanel1.Items.Add(Me.Tarp)
        Me.RibbonPanel1.Items.Add(Me.RibbonButton14)
        Me.RibbonPanel1.Items.Add(Me.Tinterfaz)
        Me.RibbonPanel1.Items.Add(Me.RibbonButton13)
        Me.RibbonPanel1.Text = "Opciones de búsqueda en la tabla ARP local"
        Me.Tarp.Text = "MAC:"
        Me.RibbonButton14.Text = "Buscar"
        Me.Tinterfaz.Text = "Interfaz:"
        Me.RibbonButton13.Text = "Buscar"
        Me.RibbonPanel7.Items.Add(Me.RibbonButton5)
        Me.RibbonPanel7.Items.Add(Me.RibbonButton3)
        Me.RibbonPanel7.Text = "Tabla ARP"
        Me.RibbonButton5.Text = "Modo clásico"
        Me.RibbonButton3.Text = "Borrar caché"
        Me.RibbonPanel6.Items.Add(Me.R1)
        Me.RibbonPanel6.Items.Add(Me.R2)
        Me.RibbonPanel6.Items.Add(Me.r3)
        Me.RibbonPanel6.Items.Add(Me.r4)
        Me.RibbonPanel6.Items.Add(Me.r5)
        Me.RibbonPanel6.Text = "MACs"
        '
        'RibbonTab1
        '
        Me.RibbonTab1.Panels.Add(Me.RibbonPanel2)
        Me.RibbonTab1.Panels.Add(Me.RibbonPanel3)
        Me.RibbonTab1.Panels.Add(Me.RibbonPanel4)
        Me.RibbonTab1.Panels.Add(Me.RibbonPanel5)
        Me.RibbonTab1.Text = "Base de datos mundial de MACs (OUI)"
        Me.RibbonPanel2.Items.Add(Me.RporOUI)
        Me.RibbonPanel2.Items.Add(Me.RibbonButton15)
        Me.RibbonPanel2.Text = "OUI"
        Me.RporOUI.Text = "OUI"
        Me.RibbonButton15.Text = "Buscar"
        Me.RibbonPanel3.Items.Add(Me.Porfabricante)
        Me.RibbonPanel3.Items.Add(Me.RibbonButton16)
        Me.RibbonPanel3.Text = "Fabricante"
        Me.Porfabricante.Text = "Fabricante"
        Me.RibbonButton16.Text = "Buscar"
        Me.RibbonPanel4.Items.Add(Me.Porpais)
        Me.RibbonPanel4.Items.Add(Me.RibbonButton17)
        Me.RibbonPanel4.Text = "País"
        Me.Porpais.Text = "País"
        Me.RibbonButton17.Text = "Buscar"
        Me.RibbonPanel5.Items.Add(Me.RibbonButton2)
        Me.RibbonPanel5.Text = "Actualizaciones de la base de datos"
        Me.RibbonButton2.Text = "Actualizar"
        '
        'RibbonTab4
        '
        Me.RibbonTab4.Panels.Add(Me.RibbonPanel11)
        Me.RibbonTab4.Panels.Add(Me.RibbonPanel12)
        Me.RibbonTab4.Panels.Add(Me.RibbonPanel13)
        Me.RibbonTab4.Panels.Add(Me.RibbonPanel14)
        Me.RibbonTab4.Panels.Add(Me.RibbonPanel16)
        Me.RibbonTab4.Panels.Add(Me.RibbonPanel15)
        Me.RibbonTab4.Panels.Add(Me.RibbonPanel17)
        Me.RibbonTab4.Panels.Add(Me.RibbonPanel9)
        Me.RibbonTab4.Panels.Add(Me.RibbonPanel10)
        Me.RibbonTab4.Text = "Utilidades de red"
        Me.RibbonPanel11.Items.Add(Me.RibbonButton6)
        Me.RibbonPanel11.Text = "MACs del sistema"
        Me.RibbonButton6.Text = "Ver"
        Me.RibbonPanel12.Items.Add(Me.RibbonButton7)
        Me.RibbonPanel12.Text = "IPs locales"
        Me.RibbonButton7.Text = "Mis IPs"
        Me.RibbonPanel13.Items.Add(Me.RibbonButton8)
        Me.RibbonPanel13.Text = "Detalle"
        Me.RibbonButton8.Text = "ipconfig /all"
        Me.RibbonPanel14.Items.Add(Me.Tping)
        Me.RibbonPanel14.Items.Add(Me.RibbonButton9)
        Me.RibbonPanel14.Text = "El ping más sencillo"
        Me.Tping.Text = "IP:"
        Me.RibbonButton9.Text = "Ping"
        Me.RibbonPanel16.Items.Add(Me.Tdns)
        Me.RibbonPanel16.Items.Add(Me.RibbonButton11)
        Me.RibbonPanel16.Text = "DNS"
        Me.Tdns.Text = "Host:"
        Me.RibbonButton11.Text = "Buscar"
        Me.RibbonPanel15.Items.Add(Me.RibbonButton10)
        Me.RibbonPanel15.Text = "Tabla de rutas"
        Me.RibbonButton10.Text = "Ver"
        Me.RibbonPanel17.Items.Add(Me.Ttrace)
        Me.RibbonPanel17.Items.Add(Me.RibbonButton12)
        Me.RibbonPanel17.Text = "Traza de rutas"
        Me.Ttrace.Text = "Destino:"
        Me.RibbonButton12.Text = "Buscar"
        Me.RibbonPanel9.Items.Add(Me.RibbonButton4)
        Me.RibbonPanel9.Text = "Red"
        Me.RibbonButton4.Text = "Equipos en la red"
        Me.RibbonPanel10.Items.Add(Me.RibbonButton1)
        Me.RibbonPanel10.Text = "Puertos TCP/UDP"
        Me.RibbonButton1.Text = "Puertos sencillos"
        '
        'RibbonTab3
        '
        Me.RibbonTab3.Panels.Add(Me.RibbonPanel18)
        Me.RibbonTab3.Panels.Add(Me.RibbonPanel19)
        Me.RibbonTab3.Panels.Add(Me.RibbonPanel21)
        Me.RibbonTab3.Panels.Add(Me.RibbonPanel23)
        Me.RibbonTab3.Text = "Ayuda"
        Me.RibbonPanel18.Items.Add(Me.RibbonButton19)
        Me.RibbonPanel18.Items.Add(Me.RibbonButton20)
        Me.RibbonPanel18.Text = "Información sobre ARP"
        Me.RibbonButton19.Text = "ARP en Wikipedia"
        Me.RibbonButton20.Text = "RFC 826"
        Me.RibbonPanel19.Items.Add(Me.RibbonButton25)
        Me.RibbonPanel19.Text = "Ayuda principal"
        Me.RibbonButton25.Text = "Ayuda"
        Me.RibbonPanel21.Items.Add(Me.RibbonButton21)
        Me.RibbonPanel21.Items.Add(Me.RibbonButton24)
        Me.RibbonPanel21.Text = "Programa"
        Me.RibbonButton21.Text = "Web del autor"
        Me.RibbonButton24.Text = "Opciones"
        Me.RibbonPanel23.Items.Add(Me.RibbonButton22)
        Me.RibbonPanel23.Text = "Colabora con el autor"
        Me.RibbonButton22.Text = "Donar"
        '
        'panelMain
        '
        Me.panelMain.Controls.Add(Me.PanelAcerca)
        Me.panelMain.Controls.Add(Me.TusMac)
        Me.panelMain.Controls.Add(Me.Megagrid)
        Me.panelMain.Controls.Add(Me.Panelgrid2)
        Me.panelMain.Controls.Add(Me.PanelOpciones)
        Me.panelMain.Controls.Add(Me.DataGridView1)
        Me.panelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelMain.Name = "panelMain"
        '
        'PanelAcerca
        '
        Me.PanelAcerca.Controls.Add(Me.PictureBox1)
        Me.PanelAcerca.Controls.Add(Me.Label1)
        Me.PanelAcerca.Controls.Add(Me.Label2)
        Me.PanelAcerca.Controls.Add(Me.Button1)
        Me.PanelAcerca.Controls.Add(Me.RichTextBox1)
        Me.PanelAcerca.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelAcerca.Name = "PanelAcerca"
        Me.PanelAcerca.Visible = False
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(20, 20)
        Me.PictureBox1.Size = New System.Drawing.Size(96, 96)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(130, 30)
        Me.Label1.Text = "El ARP gráfico alternativo para Windows"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(132, 70)
        Me.Button1.Location = New System.Drawing.Point(130, 95)
        Me.Button1.Size = New System.Drawing.Size(100, 26)
        Me.Button1.Text = "Cerrar"
        Me.RichTextBox1.Location = New System.Drawing.Point(20, 140)
        Me.RichTextBox1.Size = New System.Drawing.Size(700, 260)
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Visible = False
        Me.RichTextBox1.Text = "AYUDA" & vbCrLf & vbCrLf &
            "ARP avanzado: al iniciar, o con Nueva consulta en el menú principal, se lee la tabla ARP del sistema y se muestra cada entrada con el fabricante y el país de su MAC. Marque una fila para resolver los nombres de su interfaz y de su dirección. Escriba una MAC o una interfaz y pulse Buscar para filtrar la tabla. Modo clásico muestra la salida de arp -a y Borrar caché vacía la tabla ARP." & vbCrLf & vbCrLf &
            "Base de datos mundial de MACs (OUI): lista todos los fabricantes y busca por OUI, fabricante o país." & vbCrLf & vbCrLf &
            "Utilidades de red: MACs del sistema, mis IPs, ipconfig /all, ping, tabla de rutas, DNS, traza de rutas, equipos en la red y conexiones TCP. El resultado se copia al portapapeles." & vbCrLf & vbCrLf &
            "Opciones: guardar cada consulta ARP en la base de datos, idioma y estilo del menú."
        '
        'TusMac
        '
        Me.TusMac.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TusMac.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 9.0!)
        Me.TusMac.Multiline = True
        Me.TusMac.Name = "TusMac"
        Me.TusMac.ReadOnly = True
        Me.TusMac.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TusMac.WordWrap = False
        Me.TusMac.Text = " Esperando acciones ..."
        Me.TusMac.Visible = False
        '
        'Megagrid
        '
        Me.Megagrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Megagrid.Name = "Megagrid"
        '
        'Panelgrid2
        '
        Me.Panelgrid2.Controls.Add(Me.DataGridView2)
        Me.Panelgrid2.Controls.Add(Me.Button2)
        Me.Panelgrid2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panelgrid2.Name = "Panelgrid2"
        Me.Panelgrid2.Visible = False
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView2.ReadOnly = True
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button2.Text = "Cerrar"
        '
        'PanelOpciones
        '
        Me.PanelOpciones.Controls.Add(Me.Label4)
        Me.PanelOpciones.Controls.Add(Me.Label6)
        Me.PanelOpciones.Controls.Add(Me.CGuardarEnBase)
        Me.PanelOpciones.Controls.Add(Me.Label5)
        Me.PanelOpciones.Controls.Add(Me.PictureBox3)
        Me.PanelOpciones.Controls.Add(Me.Label8)
        Me.PanelOpciones.Controls.Add(Me.PictureBox4)
        Me.PanelOpciones.Controls.Add(Me.Label9)
        Me.PanelOpciones.Controls.Add(Me.Label7)
        Me.PanelOpciones.Controls.Add(Me.ComboBox1)
        Me.PanelOpciones.Controls.Add(Me.Label12)
        Me.PanelOpciones.Controls.Add(Me.Button4)
        Me.PanelOpciones.Controls.Add(Me.Button6)
        Me.PanelOpciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelOpciones.Name = "PanelOpciones"
        Me.PanelOpciones.Visible = False
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(20, 20)
        Me.Label4.Text = "OPCIONES GENERALES"
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 65)
        Me.Label6.Text = "Guardar las consultas ARP en la base de datos:"
        Me.CGuardarEnBase.AutoSize = True
        Me.CGuardarEnBase.Location = New System.Drawing.Point(330, 62)
        Me.CGuardarEnBase.Text = "Sí - marcar"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 105)
        Me.Label5.Text = "Idioma por defecto"
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Location = New System.Drawing.Point(330, 100)
        Me.PictureBox3.Size = New System.Drawing.Size(48, 32)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(330, 135)
        Me.Label8.Text = "Español"
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Location = New System.Drawing.Point(400, 100)
        Me.PictureBox4.Size = New System.Drawing.Size(48, 32)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(400, 135)
        Me.Label9.Text = "English"
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 170)
        Me.Label7.Text = "Haga clic para configurar"
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Items.AddRange(New Object() {"Estilo 1", "Estilo 2", "Estilo 3"})
        Me.ComboBox1.Location = New System.Drawing.Point(330, 167)
        Me.ComboBox1.Size = New System.Drawing.Size(120, 21)
        Me.Label12.Location = New System.Drawing.Point(20, 210)
        Me.Label12.Size = New System.Drawing.Size(700, 90)
        Me.Label12.Text = "La base de datos tiene formato SQLite, puede consultarla con cualquier gestor." & vbCrLf &
            "Los datos se guardan en la tabla HistoricoARP." & vbCrLf &
            "El programa de instalación incluye un gestor gratuito de bases de datos SQLite, " &
            "SQLite Studio. La base de datos es data.db y está en la carpeta de instalación del programa: " & vbCrLf &
            "* En algunos sistemas, guardar datos en la base requiere ejecutar el programa como administrador."
        Me.Button4.Location = New System.Drawing.Point(20, 310)
        Me.Button4.Size = New System.Drawing.Size(100, 26)
        Me.Button4.Text = "Cerrar"
        Me.Button6.Location = New System.Drawing.Point(140, 310)
        Me.Button6.Size = New System.Drawing.Size(260, 26)
        Me.Button6.Text = "Ayuda y descarga de SQLiteStudio"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.Lestado})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.ToolStripStatusLabel1.Text = "Estado:"
        Me.Lestado.Spring = True
        Me.Lestado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Inicio
        '
        Me.ClientSize = New System.Drawing.Size(1180, 680)
        Me.Controls.Add(Me.panelMain)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ribbon1)
        Me.Name = "Inicio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Inicio"
        Me.panelMain.ResumeLayout(False)
        Me.PanelAcerca.ResumeLayout(False)
        Me.PanelAcerca.PerformLayout()
        Me.Panelgrid2.ResumeLayout(False)
        Me.PanelOpciones.ResumeLayout(False)
        Me.PanelOpciones.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ''' <summary>
    ''' DataGridView1 is one of six Fill-docked children of panelMain; all but Megagrid start with
    ''' Visible set to False, so which view the user sees depends only on which of them is visible.
    ''' </summary>
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents RibbonTab2 As RibbonTab
    Friend WithEvents RibbonPanel1 As RibbonPanel
    ''' <summary>
    ''' StatusStrip1 is added to the form after panelMain, and docking runs from the last-added
    ''' control to the first, so the strip claims its bottom edge before panelMain fills what is
    ''' left.
    ''' </summary>
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    ''' <summary>
    ''' With Spring set, Lestado takes all of the strip's width left over after the fixed "Estado:"
    ''' label, with its text aligned to the left.
    ''' </summary>
    Friend WithEvents Lestado As ToolStripStatusLabel
    Friend WithEvents RibbonTab1 As RibbonTab
    Friend WithEvents RibbonPanel2 As RibbonPanel
    ''' <summary>
    ''' RporOUI, Porfabricante and Porpais each sit in their own panel on the OUI tab, beside a
    ''' Buscar button (RibbonButton15, 16 and 17 in that order).
    ''' </summary>
    Friend WithEvents RporOUI As RibbonTextBox
    Friend WithEvents RibbonPanel3 As RibbonPanel
    Friend WithEvents Porfabricante As RibbonTextBox
    Friend WithEvents RibbonPanel4 As RibbonPanel
    Friend WithEvents Porpais As RibbonTextBox
    Friend WithEvents RibbonTextBox4 As RibbonTextBox
    Friend WithEvents RibbonPanel5 As RibbonPanel
    Friend WithEvents RibbonButton2 As RibbonButton
    Friend WithEvents RibbonPanel6 As RibbonPanel
    Friend WithEvents RibbonPanel7 As RibbonPanel
    Friend WithEvents RibbonButton3 As RibbonButton
    Friend WithEvents RibbonPanel8 As RibbonPanel
    Friend WithEvents RibbonButton5 As RibbonButton
    Friend WithEvents RibbonPanel9 As RibbonPanel
    Friend WithEvents RibbonButton4 As RibbonButton
    Friend WithEvents RibbonSeparator1 As RibbonSeparator
    Friend WithEvents RibbonSeparator2 As RibbonSeparator
    ''' <summary>
    ''' Tarp and Tinterfaz are combo boxes, not text boxes; each is followed in RibbonPanel1 by its
    ''' own Buscar button, RibbonButton14 for Tarp and RibbonButton13 for Tinterfaz.
    ''' </summary>
    Friend WithEvents Tarp As RibbonComboBox
    Friend WithEvents Tinterfaz As RibbonComboBox
    Friend WithEvents RibbonPanel10 As RibbonPanel
    Friend WithEvents RibbonButton1 As RibbonButton
    ''' <summary>
    ''' Megagrid is the only child of panelMain that is left visible, so it is the view shown when
    ''' the form first opens.
    ''' </summary>
    Friend WithEvents Megagrid As GridControl
    Friend WithEvents RibbonTab4 As RibbonTab
    Friend WithEvents RibbonPanel11 As RibbonPanel
    Friend WithEvents RibbonButton6 As RibbonButton
    Friend WithEvents RibbonTab3 As RibbonTab
    ''' <summary>
    ''' TusMac is read-only, monospaced and unwrapped with both scroll bars, so column-aligned text
    ''' keeps its layout; it starts hidden, holding " Esperando acciones ...".
    ''' </summary>
    Friend WithEvents TusMac As TextBox
    ''' <summary>
    ''' RichTextBox1 inside PanelAcerca is also hidden, so making the panel visible shows the
    ''' picture, labels and button but not the help text.
    ''' </summary>
    Friend WithEvents PanelAcerca As Panel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents RibbonSeparator7 As RibbonSeparator
    Friend WithEvents RibbonPanel12 As RibbonPanel
    Friend WithEvents RibbonButton7 As RibbonButton
    Friend WithEvents RibbonPanel13 As RibbonPanel
    Friend WithEvents RibbonButton8 As RibbonButton
    Friend WithEvents RibbonPanel14 As RibbonPanel
    Friend WithEvents RibbonButton9 As RibbonButton
    Friend WithEvents Tping As RibbonTextBox
    Friend WithEvents RibbonPanel15 As RibbonPanel
    Friend WithEvents RibbonButton10 As RibbonButton
    Friend WithEvents RibbonPanel16 As RibbonPanel
    Friend WithEvents Tdns As RibbonTextBox
    Friend WithEvents RibbonButton11 As RibbonButton
    Friend WithEvents RibbonPanel17 As RibbonPanel
    Friend WithEvents Ttrace As RibbonTextBox
    Friend WithEvents RibbonSeparator8 As RibbonSeparator
    Friend WithEvents RibbonButton12 As RibbonButton
    Friend WithEvents Label3 As Label
    Friend WithEvents RibbonButton14 As RibbonButton
    Friend WithEvents RibbonButton13 As RibbonButton
    Friend WithEvents RibbonButton15 As RibbonButton
    Friend WithEvents RibbonButton16 As RibbonButton
    Friend WithEvents RibbonButton17 As RibbonButton
    Friend WithEvents RibbonPanel18 As RibbonPanel
    Friend WithEvents RibbonPanel19 As RibbonPanel
    Friend WithEvents RibbonPanel21 As RibbonPanel
    Friend WithEvents RibbonPanel23 As RibbonPanel
    Friend WithEvents RibbonButton18 As RibbonButton
    Friend WithEvents RibbonButton19 As RibbonButton
    Friend WithEvents RibbonLabel1 As RibbonLabel
    Friend WithEvents RibbonSeparator9 As RibbonSeparator
    Friend WithEvents RibbonButton20 As RibbonButton
    Friend WithEvents RibbonButton21 As RibbonButton
    Friend WithEvents RibbonButton23 As RibbonButton
    Friend WithEvents RibbonButton22 As RibbonButton
    Friend WithEvents RibbonOrbOptionButton3 As RibbonOrbOptionButton
    Friend WithEvents RibbonButton24 As RibbonButton
    Friend WithEvents RibbonButton25 As RibbonButton
    ''' <summary>
    ''' DataGridView2 was added to Panelgrid2 before Button2, so the bottom-docked button is laid
    ''' out first and the grid fills only the space above it.
    ''' </summary>
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents Panelgrid2 As Panel
    Friend WithEvents Button2 As Button
    Friend WithEvents RibbonOrbMenuItem10 As RibbonOrbMenuItem
    ''' <summary>
    ''' RibbonOrbMenuItem11 and RibbonButton24 both carry the text "Opciones", one in the orb menu
    ''' and one on the Ayuda tab.
    ''' </summary>
    Friend WithEvents RibbonOrbMenuItem11 As RibbonOrbMenuItem
    Friend WithEvents PanelOpciones As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Label5 As Label
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Button4 As Button
    Friend WithEvents Label6 As Label
    ''' <summary>
    ''' CGuardarEnBase sits in PanelOpciones at x 330, the same column as the language pictures and
    ''' ComboBox1.
    ''' </summary>
    Friend WithEvents CGuardarEnBase As CheckBox
    ''' <summary>
    ''' R1 to r5 are the five labels of the "MACs" panel; InitializeComponent gives them no text.
    ''' </summary>
    Friend WithEvents R1 As RibbonLabel
    Friend WithEvents R2 As RibbonLabel
    Friend WithEvents r3 As RibbonLabel
    Friend WithEvents r4 As RibbonLabel
    Friend WithEvents r5 As RibbonLabel
    Friend WithEvents Label10 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Button6 As Button
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    ''' <summary>
    ''' As a DropDownList, ComboBox1 accepts only the three "Estilo" items, and its SelectedIndex
    ''' stays -1 until one of them is chosen.
    ''' </summary>
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents PictureBox5 As PictureBox
End Class

Partial Public Class Inicio

    ''' <summary>
    ''' Until assigned, MaxTag is 0, ingles is False and version is Nothing.
    ''' </summary>
    Private MaxTag As Integer
    ''' <summary>
    ''' Like the fields around it, ruta holds Nothing until some code assigns it.
    ''' </summary>
    Private ruta As String
    ''' <summary>
    ''' Two separate SQLite connection fields are kept, and both are Nothing until created.
    ''' </summary>
    Private sqlite_conn As SQLiteConnection
    Private sqlite_conn2 As SQLiteConnection


End Class
