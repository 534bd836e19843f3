' Holds the declaration half of a Windows Forms window built around a pull test. It declares the
' tabbed controls, the ActiveX chart and stroke reader hosts, the timers and the COM-port
' selectors, and it disposes designer-owned components. It also declares the form-wide fields that
' event code shares: database objects, live test readings and zero offsets, and output-file
' handles. Every WithEvents control field stays Nothing until InitializeComponent runs, so any
' code that touches a control must run after the constructor has called it.
Imports System.Diagnostics
Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports System.Threading.Thread
Imports AxStrokeReaderLib.AxStrokeReader
Imports System.Net.Mail
Imports System.Math
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Win32


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Pulltest
    Inherits System.Windows.Forms.Form

    #Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must come first, because it creates and assigns every WithEvents field
    ''' below. Field initializers such as the New SqliteConnection and New DataSet run before this
    ''' body.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring a control WithEvents lets any method with a Handles clause for it be attached
    ''' automatically when InitializeComponent assigns the field. A field that is reassigned later
    ''' moves its handlers to the new object.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The AxTChart fields are ActiveX wrappers. Their underlying COM control must be registered on
    ''' the machine, or InitializeComponent fails when it creates them.
    ''' </summary>
    Friend WithEvents Chart1 As AxTeeChart.AxTChart
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtL As System.Windows.Forms.TextBox
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents txtD1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Chart2 As AxTeeChart.AxTChart
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtnumtests As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txttestdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cboExistingSeries As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents label5 As System.Windows.Forms.Label
    Friend WithEvents cboUnits As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboDisp As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboLoad As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboSaveInt As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtL1calcoeff As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboLoadCell As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtArea As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtL2span As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtL2calcoeff As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtL1span As System.Windows.Forms.TextBox
    Friend WithEvents selPot As System.Windows.Forms.RadioButton
    Friend WithEvents selMag As System.Windows.Forms.RadioButton
    Friend WithEvents txtD2sen As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtD1sen As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents ChartR As AxTeeChart.AxTChart
    Friend WithEvents txtMaxDisp As System.Windows.Forms.TextBox
    Friend WithEvents txtMaxLoad As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cboRange As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnAddnew As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents lblNav As System.Windows.Forms.Label
    Friend WithEvents txtData As System.Windows.Forms.RichTextBox
    Friend WithEvents cboCOMs As System.Windows.Forms.ComboBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents lblselcom As System.Windows.Forms.Label
    ''' <summary>
    ''' The stroke reader is also an ActiveX wrapper, and its events arrive through the WithEvents
    ''' binding like those of the ordinary controls.
    ''' </summary>
    Friend WithEvents AxStrokeReader1 As AxStrokeReaderLib.AxStrokeReader
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnZeroLoad As System.Windows.Forms.Button
    Friend WithEvents btnStartTest As System.Windows.Forms.Button
    Friend WithEvents btnStopTest As System.Windows.Forms.Button
    Friend WithEvents btnZeroDisp As System.Windows.Forms.Button
    Friend WithEvents BtnViewData As System.Windows.Forms.Button
    Friend WithEvents btnExportGraph As System.Windows.Forms.Button
    Friend WithEvents btnOpenFolder As System.Windows.Forms.Button
    Friend WithEvents txtautoid As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtnumtests2 As System.Windows.Forms.TextBox
    Friend WithEvents lblWhatTest As System.Windows.Forms.Label
    Friend WithEvents chkCustom As System.Windows.Forms.CheckBox
    Friend WithEvents btnZeroTime As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread. Tick handlers can therefore update
    ''' controls directly, but a long handler delays other UI messages.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txtnotes As System.Windows.Forms.TextBox
    Friend WithEvents btnExportJPG As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ChartRtime As AxTeeChart.AxTChart
    Friend WithEvents btnViewData2 As System.Windows.Forms.Button
    Friend WithEvents btnTimeReportPic As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents btnExportTimeGraph As System.Windows.Forms.Button
    Friend WithEvents lblsecs As System.Windows.Forms.Label
    Friend WithEvents txtSecsMax As System.Windows.Forms.TextBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents btnSavePrefs As System.Windows.Forms.Button
    Friend WithEvents btnCloseCOM As System.Windows.Forms.Button
    Friend WithEvents btnOpenCom As System.Windows.Forms.Button

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this method rather than into it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally ensures the base form is still disposed even if disposing the component
        ' container throws.
        Try
            If disposing Then
                ' components stays Nothing when the designer added nothing that needs a container,
                ' so the check avoids a NullReferenceException.
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            ' MyBase.Dispose releases the form's handle and child controls. It runs for both
            ' disposing values, while the container is only released when disposing is True.
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

#Region " Declarations "

    'Database variables
    Dim dbpath As String
    ''' <summary>
    ''' Has no initializer, so it starts at 0 for each form instance.
    ''' </summary>
    Dim inc As Integer
    ''' <summary>
    ''' One connection object is created per form instance, at construction, and is shared by every
    ''' method of the form that uses con.
    ''' </summary>
    Dim con As New SqliteConnection
    Dim dbProvider As String
    Dim dbSource As String
    ''' <summary>
    ''' A single DataSet is shared across the form, so tables filled into it stay there until they
    ''' are cleared or replaced.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' The adapter has no New, so it is Nothing until some code assigns it, and calling it before
    ''' then throws.
    ''' </summary>
    Dim da As SqliteDataAdapter
    Dim sql As String
    Dim MaxRows As Integer
    Dim yppath As String
    Dim strIncoming As String

    'Test variables
    Public elapsedT As Double
    Public elapsedM As Double
    Public StartTime As DateTime
    ''' <summary>
    ''' LoadZero and PressureZero are Single while the related readings are Double. Mixed arithmetic
    ''' widens them to Double, but a value stored into them is rounded to Single precision.
    ''' </summary>
    Public LoadZero As Single
    Public PressureZero As Single
    Public LoadPressure As Double
    Public DispRange As Double
    Public D1Sensitivity As Double
    Public D2Sensitivity As Double
    Public DispZero1 As Double
    Public DispZero2 As Double
    Public Disp1 As Double
    Public Disp2 As Double
    ''' <summary>
    ''' The raw displacement millivolt fields are Private, unlike the computed displacements, so
    ''' only this form can read them.
    ''' </summary>
    Private DispmV1 As Double
    Private DispmV2 As Double
    Public LoadT As Double
    Public LoadmV As Double
    Public Pressure As Double
    Public Area As Double
    Public Areamm2 As Double
    Public Dpoint As Double
    Public Lpoint As Double
    ''' <summary>
    ''' Integer holds up to 2,147,483,647, and incrementing past that throws an OverflowException
    ''' while integer overflow checks are enabled.
    ''' </summary>
    Public NumReading As Integer
    Public TestRunning As Boolean

    ''' <summary>
    ''' Defaults to False until assigned.
    ''' </summary>
    Dim progdate As Boolean

    'File variables
    Private filePath As String
    ''' <summary>
    ''' Both file handles are Nothing until opened. The writer, if created over this stream, should
    ''' be flushed or closed before the stream to keep buffered text.
    ''' </summary>
    Private fileStream As FileStream
    Private streamWriter As StreamWriter
    ''' <summary>
    ''' Declared without As, so the field is typed Object, which is allowed only with Option Strict
    ''' Off. The string is a subkey path only; the registry hive it is opened under is chosen
    ''' wherever it is read.
    ''' </summary>
    Private mRegShellPath = "Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders"
    ''' <summary>
    ''' Also typed Object and starts as Nothing, so code reading it must handle the unset case.
    ''' </summary>
    Private mCommonDocs = Nothing

#End Region


End Class
