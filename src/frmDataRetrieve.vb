' Windows Forms window that declares the controls for picking retrieval filters (customer,
' article, operator, machine, material, measure type, date range, sample ID), choosing display
' units, showing report grids and a query text, and driving two print documents with their preview
' dialogs. It also holds the form's private state for running queries, paging printed output and
' collecting per-parameter data into arrays. The constructor runs InitializeComponent before
' anything else, so every control field is set only after that call. Dispose releases the
' designer's component container and then always runs the base form's cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDataRetrieve
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control is declared WithEvents, so a Handles clause elsewhere in the class stays
    ''' attached to whichever instance is assigned to the field; putting a new control into a field
    ''' moves those handlers to it.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents lblCustomer As System.Windows.Forms.Label
    Friend WithEvents cmbCustomer As System.Windows.Forms.ComboBox
    Friend WithEvents cmbArticle As System.Windows.Forms.ComboBox
    Friend WithEvents txbComment2 As System.Windows.Forms.TextBox
    Friend WithEvents lblComments As System.Windows.Forms.Label
    Friend WithEvents cmbOperator As System.Windows.Forms.ComboBox
    Friend WithEvents txbComment1 As System.Windows.Forms.TextBox
    Friend WithEvents lblOperator As System.Windows.Forms.Label
    Friend WithEvents lblArticle As System.Windows.Forms.Label
    Friend WithEvents cmbMeasureType As System.Windows.Forms.ComboBox
    Friend WithEvents txbRitorti As System.Windows.Forms.TextBox
    Friend WithEvents lblRitorti As System.Windows.Forms.Label
    Friend WithEvents txbNominalCount As System.Windows.Forms.TextBox
    Friend WithEvents lblNominalCount As System.Windows.Forms.Label
    Friend WithEvents lblMachineName As System.Windows.Forms.Label
    Friend WithEvents cmbMaterialType As System.Windows.Forms.ComboBox
    Friend WithEvents lblMaterialType As System.Windows.Forms.Label
    Friend WithEvents cmbMaterial As System.Windows.Forms.ComboBox
    Friend WithEvents lblMaterial As System.Windows.Forms.Label
    Friend WithEvents cmbMachineName As System.Windows.Forms.ComboBox
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents DtpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblEndDate As System.Windows.Forms.Label
    Friend WithEvents DtpEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents txbSampleID As System.Windows.Forms.TextBox
    Friend WithEvents lblSampleID As System.Windows.Forms.Label
    Friend WithEvents cmdRetrieve As System.Windows.Forms.Button
    Friend WithEvents cmdTrend As System.Windows.Forms.Button
    Friend WithEvents ckbFitToSheet As System.Windows.Forms.CheckBox
    Friend WithEvents ckbPrintSelRowsOnly As System.Windows.Forms.CheckBox
    Friend WithEvents cmdPreview As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents GroupBoxReports As System.Windows.Forms.GroupBox
    Friend WithEvents lblDisplayResults As System.Windows.Forms.Label
    Friend WithEvents cmbCountUnit As System.Windows.Forms.ComboBox
    Friend WithEvents lblPrintResults As System.Windows.Forms.Label
    Friend WithEvents cmbElongationUnit As System.Windows.Forms.ComboBox
    Friend WithEvents lblUMelongation As System.Windows.Forms.Label
    Friend WithEvents lblUMforce As System.Windows.Forms.Label
    Friend WithEvents cmbForceUnit As System.Windows.Forms.ComboBox
    Friend WithEvents lblUMtenacity As System.Windows.Forms.Label
    Friend WithEvents cmbTenacityUnit As System.Windows.Forms.ComboBox
    Friend WithEvents dgReports As System.Windows.Forms.DataGridView
    Friend WithEvents Col1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Testo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Indice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RowValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgPrintNum As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txbQuery As System.Windows.Forms.TextBox
    Friend WithEvents lblQuery As System.Windows.Forms.Label
    Friend WithEvents ckbResultFields As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog2 As System.Windows.Forms.PrintPreviewDialog

#Region "Variables"

    ''' <summary>
    ''' Class-level Dim fields are private to the form, and Booleans and Integers start as False and
    ''' 0 until code sets them.
    ''' </summary>
    Dim bRunning As Boolean
    Dim objDisplayResults As clsDisplayRes
    Dim objPrintResults As clsDisplayRes
    ''' <summary>
    ''' Unlike the two result objects above, which stay Nothing until assigned, this job object is
    ''' created with each form instance, before the constructor body runs.
    ''' </summary>
    Dim objJob As New clsJob
    Dim sQuery As String
    Dim bQueryChanged As Boolean
    Dim bQueryInProgress As Boolean
    ''' <summary>
    ''' Starts at 0, so page counting from a new print run needs it reset there again.
    ''' </summary>
    Dim MyPageNumber As Integer = 0

    'print dag
    Dim iBobCount As Integer = 0            'bobbin number
    ''' <summary>
    ''' These counters and page figures share one print state across print calls, so a print run
    ''' reads and updates them in order rather than each starting afresh.
    ''' </summary>
    Dim iTestCount As Integer = 0           'test number
    Dim iParamCount As Integer = 0          'param number
    Dim iNeededPagesPerParam As Integer = 0 'needed pages per param (vertical check)
    Dim iNeededPagesPerBobbin As Integer = 0 'needed pages per bobbin (vertical check)
    Dim iBobbinsInPage As Integer = 0       'is number of bobbins per page that can be printed if ther is enough space
    Dim iTestsInBobbin As Integer = 0       'is number of tests available in bobbin
    Dim iRowsPerBobbin As Integer = 0       'number of columns neeed for each bobhing ( depends on parameters and |Material&counts)
    Dim iNeededPages As Integer = 0         'total number of needed pages

    ''' <summary>
    ''' Current test and bobbin positions also start at 0 and keep their values between calls until
    ''' code resets them.
    ''' </summary>
    Dim iTestIndex As Integer = 0
    Dim iBobIndex As Integer = 0

    'matrix
    Dim iParamName(30) As String
    Dim iParamUdm(30) As String        'nome tabella per aggiornamento dbase
    ''' <summary>
    ''' Like the two arrays above, declared with upper bound 30, so each holds 31 elements indexed 0
    ''' to 30, and the same index is used for name, unit and number of one parameter.
    ''' </summary>
    Dim iParamNdx(30) As Integer
    ''' <summary>
    ''' Two-dimensional arrays with no size yet; both are Nothing until a ReDim gives them bounds,
    ''' so indexing before that throws.
    ''' </summary>
    Dim dDataArray(,) As String
    Dim dTotArray(,) As String


    ''' <summary>
    ''' The existing notes on this field and the next describe column counting; the code here only
    ''' declares them with a default of 0.
    ''' </summary>
    Dim iLastJobID As Integer          'Indice conteggio colonne
    Dim iStart As Integer       'Indice colonna di partenza
#End Region

    ''' <summary>
    ''' Control fields are Nothing until InitializeComponent runs, so any setup that touches
    ''' controls must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form's Dispose still runs even if disposing the
        ' component container throws.
        Try
            ' The container is disposed only on an explicit Dispose (disposing True) and only when
            ' the designer created one, which avoids a null reference.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passes the same flag on so the base form frees its own handle and child controls in
            ' the same mode.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
