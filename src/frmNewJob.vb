' Windows form class holding the disposal logic, the grid and label control fields, and the
' per-form state: a mode flag, a program object, job, queue and test objects whose events it can
' handle, two result-display holders, and selection fields.
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNewJob
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers such as New clsJob run before InitializeComponent is called, so those
    ''' objects already exist while the controls are set up.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even when disposing the component container
        ' throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), not from
            ' finalization, and are skipped when the container is Nothing.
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
    ''' Declaring the columns and grids WithEvents lets Handles clauses attach to their events.
    ''' </summary>
    Friend WithEvents Indice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RowValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgPrintGraph As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgPrintNum As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn

    '-------------------------------------------------------------------
    Private RunningMode As Int32 = 0        '  0 = new    1 = editing
    '-------------------------------------------------------------------
    Private objProgram As New clsProgram()  ' Il tipo è clsProgram
    '-------------------------------------------------------------------
    Private WithEvents objJob As New TensoTester.clsJob
    ''' <summary>
    ''' WithEvents on the queue and test objects lets this form handle their events through Handles
    ''' clauses.
    ''' </summary>
    Private WithEvents objJobQueue As New TensoTester.clsJobQueue
    Private WithEvents objTest As New TensoTester.clsTest             'clsTest appena creato - segnale
    '-------------------------------------------------------------------
    Private objDisplayResults As clsDisplayRes                    ' Visualizzazione dei risultati a video
    ''' <summary>
    ''' Both result holders are declared without New, so they stay Nothing until assigned.
    ''' </summary>
    Private objPrintResults As clsDisplayRes                      ' Visualizzazione dei risultati in stampa
    '-------------------------------------------------------------------
    Private bRunning As Boolean                             ' Definisce se il programma è running per evitare che siano generati errori inesistenti

    ''' <summary>
    ''' VB array bounds are upper indexes, so byEmpty has two elements, 0 and 1, both starting at 0.
    ''' </summary>
    Private byEmpty(1) As Byte


    '------------------------------------------------------------------------
    Private iLastJobID As Int32
    ''' <summary>
    ''' These fields start at their defaults, False and 0, until assigned.
    ''' </summary>
    Private bReadFromTemp As Boolean
    Private SelectedElongation As Int32
    Private SelectedForce As Int32
    '------------------------------------------------------------------------
End Class
