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
        Try
            ' Disposing is False when this runs from the finalizer, where other managed objects
            ' may already be finalized, so the container is disposed only on an explicit Dispose.
            ' The container is Nothing when the form holds no non-visual components, hence the
            ' check.
            If disposing AndAlso components IsNot Nothing Then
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

    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents RibbonTab2 As RibbonTab
    Friend WithEvents RibbonPanel1 As RibbonPanel
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents Lestado As ToolStripStatusLabel
    Friend WithEvents RibbonTab1 As RibbonTab
    Friend WithEvents RibbonPanel2 As RibbonPanel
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
    Friend WithEvents Tarp As RibbonComboBox
    Friend WithEvents Tinterfaz As RibbonComboBox
    Friend WithEvents RibbonPanel10 As RibbonPanel
    Friend WithEvents RibbonButton1 As RibbonButton
    Friend WithEvents Megagrid As GridControl
    Friend WithEvents RibbonTab4 As RibbonTab
    Friend WithEvents RibbonPanel11 As RibbonPanel
    Friend WithEvents RibbonButton6 As RibbonButton
    Friend WithEvents RibbonTab3 As RibbonTab
    Friend WithEvents TusMac As TextBox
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
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents Panelgrid2 As Panel
    Friend WithEvents Button2 As Button
    Friend WithEvents RibbonOrbMenuItem10 As RibbonOrbMenuItem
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
    Friend WithEvents CGuardarEnBase As CheckBox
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
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents PictureBox5 As PictureBox
End Class

Partial Public Class Inicio

    ''' <summary>
    ''' Until assigned, MaxTag is 0, ingles is False and version is Nothing.
    ''' </summary>
    Private MaxTag As Integer
    Private ruta As String
    ''' <summary>
    ''' Two separate SQLite connection fields are kept, and both are Nothing until created.
    ''' </summary>
    Private sqlite_conn As SQLiteConnection
    Private sqlite_conn2 As SQLiteConnection


End Class
