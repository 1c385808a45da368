' Declares the fields and constructor of the main window, a tabbed WinForms form built from text
' boxes, numeric up-down controls, radio buttons, two DataGridView grids, a rich text box, file
' dialogs, image lists and a status strip. The constructor creates every control through
' InitializeComponent. The controls, the private numeric fields and the large Double arrays
' declared here are class members, so every part of the partial class frmMain shares one copy per
' form instance. Importing System.Math lets code in this file call members such as Sqrt or Abs
' without the Math prefix. A native SendARP declaration is also exposed as a public member of the
' form.
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents so handlers in the class can attach with a Handles
    ''' clause. Assigning a new control to one of these fields moves those handlers to the new
    ''' instance. Every field stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents Tabmain As System.Windows.Forms.TabControl
    Friend WithEvents TAB1 As System.Windows.Forms.TabPage
    Friend WithEvents TAB2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TAB3 As System.Windows.Forms.TabPage
    Friend WithEvents gbTiresConfiguration As System.Windows.Forms.GroupBox
    Friend WithEvents TAB5 As System.Windows.Forms.TabPage
    Friend WithEvents TAB6 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbEMPERICAL As System.Windows.Forms.RadioButton
    Friend WithEvents rbSI As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTW As System.Windows.Forms.Label
    Friend WithEvents lblTR As System.Windows.Forms.Label
    Friend WithEvents lblTP As System.Windows.Forms.Label
    Friend WithEvents txtTW As System.Windows.Forms.TextBox
    Friend WithEvents txtRADI As System.Windows.Forms.TextBox
    Friend WithEvents txtTP As System.Windows.Forms.TextBox
    Friend WithEvents GB4_1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' txtNZ and txtNXY, like txtRF, udTFNA and udMNOI, are NumericUpDown controls despite some txt
    ''' prefixes. Their Value is a Decimal held between the control's Minimum and Maximum, not free
    ''' text that needs parsing.
    ''' </summary>
    Friend WithEvents txtNZ As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNXY As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GB4_3 As System.Windows.Forms.GroupBox
    Friend WithEvents GB4_2 As System.Windows.Forms.GroupBox
    Friend WithEvents imMAIN As System.Windows.Forms.ImageList
    Friend WithEvents imBTN As System.Windows.Forms.ImageList
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnRUN As System.Windows.Forms.Button
    Friend WithEvents btnReport As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' OFD and SFD are file dialogs. ShowDialog returns DialogResult.OK only when the user
    ''' confirms, and FileName should be read only after that result.
    ''' </summary>
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SFD As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TAB4 As System.Windows.Forms.TabPage
    Friend WithEvents RTB As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents udTFNA As System.Windows.Forms.NumericUpDown
    Friend WithEvents udMNOI As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtP0 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' dgvLayers and dgvDesignResults are editable or display grids. A cell the user has not filled
    ''' in has a Value of Nothing, so it needs a check before it is converted to a number.
    ''' </summary>
    Friend WithEvents dgvLayers As System.Windows.Forms.DataGridView
    Friend WithEvents txtSlopeNonlinear As System.Windows.Forms.TextBox
    Friend WithEvents txtYNonlinear As System.Windows.Forms.TextBox
    Friend WithEvents txtXNonlinear As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtDisTire As System.Windows.Forms.TextBox
    Friend WithEvents txtDisAxle As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These column fields let code address a column through its field, for example via its Index,
    ''' instead of through a string name. Which grid owns each column is decided when the columns
    ''' are added to a grid.
    ''' </summary>
    Friend WithEvents XYStress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents XZStress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents YZStress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents XYStrain As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents XZStrain As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents YZStrain As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents XDef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents YDef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ZDef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prin1Stress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prin2Stress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prin3Stress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prin1Strain As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prin2Strain As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prin3Strain As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prin1SStress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prin2SStress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prin3SStress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prin1SStrain As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prin2SStrain As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prin3SStrain As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MaxshearStress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NormalOctaStress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ShearOctaStress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HPTS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDesignResults As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ResilientModulus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PoissonsRatio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LayerThickness As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A DataGridViewCheckBoxColumn cell holds a Boolean, or Nothing if never set. A combo column
    ''' such as Model only accepts a Value found in its Items; any other value makes the grid raise
    ''' DataError.
    ''' </summary>
    Friend WithEvents Nonlinear As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Model As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Density As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents K0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents K1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents K2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents K3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents K4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SPDepth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PHI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' TSSLabel sits inside StatusStrip1, so text assigned to it shows in the bottom bar of the
    ''' form.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TSSLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtRF As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents gbEmperical As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' String fields start as Nothing. VB string concatenation and comparison treat Nothing as an
    ''' empty string, but calling a method on it throws.
    ''' </summary>
    Private Responses As String

    ''' <summary>
    ''' AppMode is Public, so code outside the form can set it on an instance, for example before
    ''' showing the form.
    ''' </summary>
    Public AppMode As String

    ''' <summary>
    ''' Starts at 0 for every new frmMain instance.
    ''' </summary>
    Private count As Integer

    ''' <summary>
    ''' simV1 to simV4, simE1 to simE4 and simTH1 to simTH4 form three groups of four Doubles, and
    ''' every one reads 0.0 until assigned.
    ''' </summary>
    Private simV1 As Double
    Private simV2 As Double
    Private simV3 As Double
    Private simV4 As Double

    Private simE1 As Double
    Private simE2 As Double
    Private simE3 As Double
    Private simE4 As Double

    Private simTH1 As Double
    Private simTH2 As Double
    Private simTH3 As Double
    Private simTH4 As Double

    Private simDIST As Double
    Private simPRES As Double
    Private simRADIUS As Double
    ''' <summary>
    ''' VB array bounds give the upper index, so SN_MATRIX holds 500,001 Doubles, about 4 MB. It is
    ''' allocated when the form instance is created, before the constructor body runs.
    ''' </summary>
    Private SN_MATRIX(500000) As Double
    Private Filename As String
    Private Finmean As Double
    ''' <summary>
    ''' Par1 to Par4, Resp1 and Resp2 each hold 1,000,001 Doubles at 8 bytes, about 8 MB apiece.
    ''' Together these six arrays take roughly 48 MB per frmMain instance, allocated on
    ''' construction. Each exceeds the 85,000-byte threshold, so each is placed on the large object
    ''' heap.
    ''' </summary>
    Private Par1(1000000) As Double
    Private Par2(1000000) As Double
    Private Par3(1000000) As Double
    Private Par4(1000000) As Double
    Private Resp1(1000000) As Double
    Private Resp2(1000000) As Double

    ''' <summary>
    ''' Win32 SendARP from iphlpapi.dll sends an ARP request to find the physical address for an
    ''' IPv4 address. DestIP and SrcIP are IPv4 addresses packed into a UInt32 in network byte
    ''' order. The caller allocates pMacAddr with at least PhyAddrLen bytes, for example 6 for an
    ''' Ethernet MAC. PhyAddrLen is ByRef because the call overwrites it with the number of bytes
    ''' written, and a return value of 0 means success.
    ''' </summary>
    Public Declare Function SendARP Lib "iphlpapi.dll" _
       (ByVal DestIP As UInt32, ByVal SrcIP As UInt32, _
        ByVal pMacAddr() As Byte, ByRef PhyAddrLen As Integer) As Int32

    ''' <summary>
    ''' InitializeComponent creates, configures and places the controls declared above. Any code
    ''' that reads or changes those controls must run after this call, because before it they are
    ''' all Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
