' Holds the shared state of the Inicio form, declares its ribbon controls, and builds the form.
' The constructor runs the designer's InitializeComponent first and InitLists second. The worker
' thread, the row list, the boolean flag, the version text and the binding source are all created
' with each instance of the form.
Imports System.Management
Imports System.Data.SQLite
Partial Public Class Inicio
    Inherits System.Windows.Forms.RibbonForm
#Region "Vars"
    ''' <summary>
    ''' This Thread object is built with the form and is not started here. A .NET thread can be
    ''' started only once, so RibbonButton4_Click makes a new one for each run of procesohilo.
    ''' </summary>
    Dim mihilo As New Threading.Thread(AddressOf procesohilo)
    ''' <summary>
    ''' Untyped ArrayList, so every item comes back as Object and a reader must cast it to the type
    ''' it stored.
    ''' </summary>
    Dim rowsArr As New ArrayList
    ''' <summary>
    ''' Starts False for each new form and stays False until other code sets it.
    ''' </summary>
    Dim ingles As Boolean = False
    Dim version As String = "ver 0.22t"
    ''' <summary>
    ''' Created here in code, not by the designer, so it has no DataSource until some other code
    ''' assigns one.
    ''' </summary>
    Dim BindingSource1 As New BindingSource
#End Region
#Region "Controles"
    ''' <summary>
    ''' Unlike the other ribbon fields, which are Private, this one is Protected, so a derived form
    ''' can reach the ribbon. WithEvents lets handlers attach to its events with Handles clauses.
    ''' </summary>
    Protected WithEvents ribbon1 As System.Windows.Forms.Ribbon
    Private WithEvents ribbonOrbMenuItem1 As System.Windows.Forms.RibbonOrbMenuItem
    Private WithEvents ribbonOrbMenuItem2 As System.Windows.Forms.RibbonOrbMenuItem
    Private WithEvents ribbonOrbMenuItem3 As System.Windows.Forms.RibbonOrbMenuItem
    Private WithEvents ribbonOrbMenuItem4 As System.Windows.Forms.RibbonOrbMenuItem
    Private WithEvents ribbonSeparator3 As System.Windows.Forms.RibbonSeparator
    Private WithEvents ribbonOrbMenuItem5 As System.Windows.Forms.RibbonOrbMenuItem
    Private WithEvents ribbonOrbMenuItem6 As System.Windows.Forms.RibbonOrbMenuItem
    Private WithEvents ribbonOrbMenuItem7 As System.Windows.Forms.RibbonOrbMenuItem
    Private WithEvents ribbonOrbMenuItem8 As System.Windows.Forms.RibbonOrbMenuItem
    Private WithEvents ribbonSeparator4 As System.Windows.Forms.RibbonSeparator
    Private WithEvents ribbonOrbMenuItem9 As System.Windows.Forms.RibbonOrbMenuItem
    Private WithEvents ribbonDescriptionMenuItem1 As System.Windows.Forms.RibbonDescriptionMenuItem
    Private WithEvents ribbonDescriptionMenuItem2 As System.Windows.Forms.RibbonDescriptionMenuItem
    Private WithEvents ribbonDescriptionMenuItem3 As System.Windows.Forms.RibbonDescriptionMenuItem
    Private WithEvents ribbonDescriptionMenuItem4 As System.Windows.Forms.RibbonDescriptionMenuItem
    Private WithEvents ribbonDescriptionMenuItem5 As System.Windows.Forms.RibbonDescriptionMenuItem
    Private WithEvents ribbonSeparator5 As System.Windows.Forms.RibbonSeparator
    Private WithEvents ribbonDescriptionMenuItem6 As System.Windows.Forms.RibbonDescriptionMenuItem
    Private WithEvents ribbonDescriptionMenuItem7 As System.Windows.Forms.RibbonDescriptionMenuItem
    Private WithEvents ribbonDescriptionMenuItem8 As System.Windows.Forms.RibbonDescriptionMenuItem
    Private WithEvents ribbonSeparator6 As System.Windows.Forms.RibbonSeparator
    Private WithEvents ribbonOrbOptionButton1 As System.Windows.Forms.RibbonOrbOptionButton
    Private WithEvents ribbonOrbOptionButton2 As System.Windows.Forms.RibbonOrbOptionButton
    Private WithEvents ribbonOrbRecentItem1 As System.Windows.Forms.RibbonOrbRecentItem
    Private WithEvents ribbonOrbRecentItem2 As System.Windows.Forms.RibbonOrbRecentItem
    Private WithEvents ribbonOrbRecentItem3 As System.Windows.Forms.RibbonOrbRecentItem
    ''' <summary>
    ''' WithEvents field like the ribbon items above, so its events can also be handled with Handles
    ''' clauses.
    ''' </summary>
    Private WithEvents panelMain As System.Windows.Forms.Panel
#End Region
#Region "Subs"

    Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
        ' InitLists is called only after InitializeComponent has created the designer controls, so
        ' any control it touches already exists.
        InitLists()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub

#End Region
#Region "Eventos"

#End Region
End Class
