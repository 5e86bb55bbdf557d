' Declares a Windows Forms window's controls together with the form-level state shared by its
' members: an XML document, counters, string arrays, fonts and layout sizes. The constructor must
' build the controls before anything touches them. Dispose then releases the component container
' and lets the base form finish. All other fields start from their initialisers, which run before
' the constructor body, so the fonts and the XmlDocument already exist when InitializeComponent
' runs.
Imports System.Xml

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates every control and assigns the WithEvents fields; until it
    ''' returns they are Nothing, so no code may use a control before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees MyBase.Dispose runs even if disposing the container throws.
        Try
            ' Managed components are released only on an explicit Dispose (disposing True), not
            ' from the finaliser path; the Nothing check covers a form whose container was never
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach handlers to these fields; assigning a new control to
    ''' a field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents OProgramuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopisuToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PristrojuToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CelkovyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents JeKDispoziciNovaVerzeProgramuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents NumericUpDown9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label

    Dim doc As New XmlDocument

    'Promene pro dialog Cislo pristroje a jeho polohy
    Dim CPCisloPristroje As Integer = 0
    ''' <summary>
    ''' Single rather than Integer, so fractional counts such as 1.5 are kept instead of rounded.
    ''' </summary>
    Dim CPPocetPolu As Single = 1
    Dim CPTypPristroje As String = ""
    Dim CPTypPristroje2 As String = ""
    Dim CPKabel As String = ""
    Dim CPPopis As String = ""

    'Promeny pro ulozeni projektu
    Dim Ulozeno As Boolean         ' ma se program ptat na ulozeni pri ukonceni?
    ''' <summary>
    ''' Public, so code outside this class can read or set the file path and name directly.
    ''' </summary>
    Public CestaKSouboru As String
    Public NazevSouboru As String
    Dim Zmeneno As Boolean ' opravdu se neco zmenilo?

    'Promene statistik
    Dim Pristroje(33, 65, 33) As String
    Dim PocetRad As Integer = 1
    ''' <summary>
    ''' Indices 0 to 33 match the first dimension of Pristroje.
    ''' </summary>
    Dim PocetPristroju(33) As Integer
    Dim celkovaHmotnost As Integer

  Dim NadpisDokumentu As String
  Dim FontNadpisu As Font = New Font("Microsoft Sans Serif", 24, FontStyle.Bold)
  Dim DoplnkovyText As String = ""
  Dim FontDoplnkovyText As Font = New Font("Microsoft Sans Serif", 14, FontStyle.Regular)
  ''' <summary>
  ''' Mixed Single and Integer sizes: any expression that includes SirkaModulu or Mezera is computed
  ''' as Single, so 3 × 17.6 gives 52.8 without truncation.
  ''' </summary>
  Dim SirkaModulu As Single = 17.6
  Dim VyskaModulu As Integer = 45
  Dim Mezera As Single = 45
  Dim FontDoModulu As Font = New Font("Microsoft Sans Serif", 18, FontStyle.Bold)

    ''' <summary>
    ''' Each of these arrays starts with exactly one element at index 0; growing one without losing
    ''' its entries requires ReDim Preserve.
    ''' </summary>
    Dim Typ(0) As String
  Dim PocetModulu(0) As Single
  Dim ObrazekModulu(0) As String
  Dim HmotnostModulu(0) As Integer
  Dim Kabely(0) As String
  Dim GrafikaModulu As String

  ''' <summary>
  ''' Single, like CPPocetPolu, so a fractional count per row is preserved.
  ''' </summary>
  Dim pocetPoluVRade As Single

  Public textAktualizace As String
  Dim aktualizaceProbehla As Boolean

End Class
