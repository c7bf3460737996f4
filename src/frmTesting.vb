' Declares the state of a Windows Forms window that displays test results. Its controls include a
' ZedGraph main graph with four side graphs, a progress bar, a job-queue combo box, a picture box
' with scroll bars, and context menus for deleting entries. The remaining fields hold plotted
' point lists, colour arrays, axis limits, statistics row indices, grid text arrays and drawing
' surfaces. The constructor builds the controls first, and Dispose releases the component
' container before the base form is disposed.
Imports System.Security.Cryptography

Imports ZedGraph

Imports TensoModule
Imports TensoTTSDraw
Imports TensoTTSDraw.clsDrawingTools


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTesting
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets methods of this class handle their events through
    ''' Handles clauses. Friend lets code in the same assembly reach them.
    ''' </summary>
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents pb_RunningTest As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl_currenttest As System.Windows.Forms.Label
    Friend WithEvents lblgrh2 As System.Windows.Forms.Label
    Friend WithEvents lblgrh3 As System.Windows.Forms.Label
    Friend WithEvents lblgrh4 As System.Windows.Forms.Label
    Friend WithEvents PicLines As System.Windows.Forms.PictureBox
    Friend WithEvents MainGraph As ZedGraph.ZedGraphControl
    Friend WithEvents SideGraph1 As ZedGraph.ZedGraphControl
    Friend WithEvents SideGraph2 As ZedGraph.ZedGraphControl
    Friend WithEvents SideGraph3 As ZedGraph.ZedGraphControl
    Friend WithEvents lblDashboard_3A As System.Windows.Forms.Label
    Friend WithEvents lblDashboard_3 As System.Windows.Forms.Label
    Friend WithEvents lblDashboard_2A As System.Windows.Forms.Label
    Friend WithEvents lblDashboard_2 As System.Windows.Forms.Label
    Friend WithEvents lblDashboard_1A As System.Windows.Forms.Label
    Friend WithEvents lblDashboard_1 As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbJobQueue As System.Windows.Forms.ComboBox
    Friend WithEvents SideGraph4 As ZedGraph.ZedGraphControl
    Friend WithEvents lblgrh5 As System.Windows.Forms.Label
    Friend WithEvents lbJobOnWork As System.Windows.Forms.Label
    Friend WithEvents pcTestData As System.Windows.Forms.PictureBox
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents DataGridMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DGMenu1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteSingle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbIntestaQueue As System.Windows.Forms.Label

    Private Const G23ColumnsToShow As Integer = 100

    Private Const ZedDashSize As Integer = 5
    Private Const GaussSteps As Integer = 400

    ''' <summary>
    ''' These fixed layout values are separate from iColumnsCount below, which starts at zero and
    ''' can change at run time while COLUMNSCOUNT stays 9.
    ''' </summary>
    Private Const CELLHEIGHT As Integer = 17
    Private Const CELLGAP As Integer = 6
    Private Const COLUMNSCOUNT As Integer = 9

    Private ZedDashColor As Color
    ''' <summary>
    ''' Field initializers run after the implicit base constructor call but before
    ''' InitializeComponent. Every field created with New therefore already exists while the
    ''' controls are being built.
    ''' </summary>
    Private objJobQueue As New clsJobQueue
    Private JobToProcess As Integer
    Private bRunning As Boolean

    ''' <summary>
    ''' bWheel is set to False explicitly, although bRunning and the other Booleans also default to
    ''' False.
    ''' </summary>
    Private bWheel As Boolean = False

    Private ElongUnit As Udm_Elongation
    Private ForceUnit As Udm_Force
    Private PreTensionUnit As Udm_PreTension
    Private TenacityUnit As Udm_Tenacity
    Private MyGreen As Color = Color.FromArgb(200, 250, 200)

    ''' <summary>
    ''' These arrays are declared without bounds, so they are Nothing until they are sized or
    ''' assigned, and indexing them before that throws.
    ''' </summary>
    Private PlotListArray() As PointPairList

    Private BobPlotListArray() As PointPairList

    ''' <summary>
    ''' Each of these lists is allocated with the form, so each starts empty rather than Nothing.
    ''' </summary>
    Private MaxForceList As New PointPairList
    Private MaxElongationList As New PointPairList
    Private GaussForceList As New PointPairList
    Private GaussElongationList As New PointPairList
    Private IstoForceList As New PointPairList
    Private IstoElongationList As New PointPairList
    Private SinglePointList As New PointPairList
    Private AvgSinglePointList As New PointPairList

    Private xColorM() As Color
    Private xColorP() As Color
    Private xColorE1() As Color
    Private xColorE2() As Color
    Private xColorF1() As Color
    Private xColorF2() As Color

    Private XForceMax As Double
    Private XForceMin As Double
    Private XElongMax As Double
    Private XElongMin As Double

    Private xBMin As Double
    Private yBMin As Double
    Private xBMax As Double
    Private yBMax As Double

    ''' <summary>
    ''' A Visual Basic array declaration gives the upper bound. PXArray(1) therefore holds two
    ''' elements, at indices 0 and 1.
    ''' </summary>
    Private PXArray(1) As Double
    Private PYArray(1) As Double
    Private NxArray(1) As Integer

    Public objPoints As New clsPoints
    Public objPoints1 As New clsPoints
    Public objPoints2 As New clsPoints


    Private iStatPointer As Integer
    Private iMinRow As Integer
    Private iAvgRow As Integer
    Private iMaxRow As Integer
    Private iCvRow As Integer
    Private iQ95Row As Integer
    Private iQ99Row As Integer

    ''' <summary>
    ''' GraphSize(4, 4) and LabelPos(4, 4) each hold 5 x 5 = 25 integers, while LabelColor(4) and
    ''' xLimits(4) each hold five entries.
    ''' </summary>
    Private GraphSize(4, 4) As Integer
    Private LabelPos(4, 4) As Integer
    Private LabelColor(4) As Color
    Private xLimits(4) As Integer
    Private GraphPos As Integer = 0

    Private GaussForceXMin As Double
    Private GaussForceXMax As Double

    Private GaussElongXMin As Double
    Private GaussElongXMax As Double

    Private XLimitMin As Double
    Private XLimitMax As Double

    Private YLimitMin As Double
    Private YLimitMax As Double

    ''' <summary>
    ''' These ZedGraph line and box objects are created once with the form and kept as fields, not
    ''' rebuilt on each use.
    ''' </summary>
    Private xAve1 As New LineObj
    Private xAve2 As New LineObj

    Private Box1 As New BoxObj
    Private Box2 As New BoxObj
    Private Box3 As New BoxObj
    Private Box4 As New BoxObj

    ''' <summary>
    ''' Each of these three arrays holds 26 values at indices 0 to 25. Because they have the same
    ''' length, one index reaches the matching slot in all three.
    ''' </summary>
    Private dMinVal(25) As Double
    Private dMaxVal(25) As Double
    Private dTotVal(25) As Double

    ''' <summary>
    ''' xf(0) and the other three arrays declared here have one element each, at index 0, so they
    ''' are not empty arrays.
    ''' </summary>
    Private xf(0) As Double
    Private yf(0) As Double
    Private xe(0) As Double
    Private ye(0) As Double

    Private ttX As Double
    Private ttY As Double

    ''' <summary>
    ''' dMaxData(2) holds three values, at indices 0 to 2.
    ''' </summary>
    Private dMaxData(2) As Double

    Private cmdb3Desc() As String
    ''' <summary>
    ''' sPicture(30) holds 31 strings, and each one is Nothing until it is assigned.
    ''' </summary>
    Private sPicture(30) As String

    ''' <summary>
    ''' The four box colours alternate between blue and cyan.
    ''' </summary>
    Private lColor As Color = Color.Blue
    Private lBoxColor1 As Color = Color.Blue
    Private lBoxColor2 As Color = Color.Cyan
    Private lBoxColor3 As Color = Color.Blue
    Private lBoxColor4 As Color = Color.Cyan

    Private GridFields() As String
    Private GridHeaders() As String
    Private GridSubHeaders() As String
    ''' <summary>
    ''' These arrays are fixed at rank two but get no bounds here, so they are Nothing until they
    ''' are dimensioned.
    ''' </summary>
    Private GridValues(,) As String
    Private GridDetValues(,) As String
    Private StatValues(,) As String

    Private iColumnsCount As Integer = 0
    Private iRowsCount As Integer = 0
    Private iRowsMin As Integer = 0
    Private iStatRowsCount As Integer = 0

    Private MyPicGraph As PictureBox
    Private Bmp As Bitmap
    Private Grafico As Graphics

    ''' <summary>
    ''' This 8.25-point bold font and the default StringFormat are created once with the form and
    ''' held for its lifetime.
    ''' </summary>
    Private MyFont As New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
    Private DrawFormat As New StringFormat

    Private HeaderHeight As Integer = 0
    Private CellWidth As Integer

    Private dStartTime As Double
    Private bGraphStatus As Boolean
    Private bGraphGroupped As Boolean
    Private bGridGroupped As Boolean

    ''' <summary>
    ''' These three menu items are created with the form and declared WithEvents, so Click handlers
    ''' can attach to them through Handles clauses.
    ''' </summary>
    Private WithEvents MainGraph_tm1 As New ToolStripMenuItem
    Private WithEvents MainGraph_tm2 As New ToolStripMenuItem
    Private WithEvents MainGraph_tm3 As New ToolStripMenuItem

    ''' <summary>
    ''' objConsumer has no New, so it stays Nothing until something assigns it. Assigning an
    ''' instance to a WithEvents field attaches its Handles-clause handlers to that instance.
    ''' </summary>
    Private WithEvents objConsumer As clsTTSConsumer

    ''' <summary>
    ''' InitializeComponent must run here before any code touches the designer controls, because
    ''' they are Nothing until it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even if disposing the component container throws.
        Try
            ' When disposing is False the call comes from finalization, and the managed container
            ' is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
