' Builds and runs the Job search behind the retrieve form, and fills the form's lists when it
' loads. CostruisciQuery turns the filter controls into a SELECT on dbo.Job, shows it in txbQuery
' and clears bQueryChanged. ExecuteQuery then binds every filter value as a parameter and fills
' DataGridView1. cmdRetrieve_Click and the Load handler call them in that order, with
' bQueryInProgress set around the run; Load also reopens on the last saved job's dates and selects
' its row. The Carica routines fill the combos with distinct database values, CaricaListe loads
' the report and print checklists, and dgReports_CellClick toggles a checklist row in both the
' grid and objDisplayResults.
Imports System.Data.SqlClient

Partial Public Class frmDataRetrieve
  Inherits System.Windows.Forms.Form

#Region "Funzioni comuni"

  Private Function CostruisciQuery() As String
    ' sQuery is not declared here, so it is shared with the Load handler, which also stores the
    ' built text in it.
    sQuery = ""
    sQuery = sQuery & "SELECT "
    sQuery = sQuery & "dbo.Job.IDjob, "
    sQuery = sQuery & "dbo.Job.TestNum, "
    sQuery = sQuery & "dbo.Job.TestWithin, "
    sQuery = sQuery & "dbo.Job.JobDate, "
    sQuery = sQuery & "dbo.Job.Article, "
    sQuery = sQuery & "dbo.Job.Comments1, "
    sQuery = sQuery & "dbo.Job.NominalCount, "
    sQuery = sQuery & "dbo.Job.Twists"
    If cmbMaterial.Text = "*" Then
      sQuery = sQuery & ", dbo.Job.Material"
    End If
    If cmbMaterialType.Text = "*" Then
      sQuery = sQuery & ", dbo.Job.MaterialType"
    End If
    ' The count unit and measurement type columns are added whenever their combo is not empty, "*"
    ' included, and their codes are shown as text. Example: MCountUnit 3 shows 'Nm', and any code
    ' outside 0 to 9 shows an empty string.
    If cmbCountUnit.Text <> "" Then
      sQuery = sQuery & ", CASE dbo.Job.MCountUnit"
      sQuery = sQuery & "  WHEN 0 THEN 'Tex'"
      sQuery = sQuery & "  WHEN 1 THEN 'dTex'"
      sQuery = sQuery & "  WHEN 2 THEN 'Den'"
      sQuery = sQuery & "  WHEN 3 THEN 'Nm'"
      sQuery = sQuery & "  WHEN 4 THEN 'Nec'"
      sQuery = sQuery & "  WHEN 5 THEN 'Nel'"
      sQuery = sQuery & "  WHEN 6 THEN 'Nw'"
      sQuery = sQuery & "  WHEN 7 THEN 'Ts'"
      sQuery = sQuery & "  WHEN 8 THEN 'Ug'"
      sQuery = sQuery & "  WHEN 9 THEN 'Gy'"
      sQuery = sQuery & "  ELSE ''"
      sQuery = sQuery & " END AS MCountUnit"
    End If
    If cmbMeasureType.Text <> "" Then
      sQuery = sQuery & ", CASE dbo.Job.MeasurementType"
      sQuery = sQuery & "  WHEN 0 THEN 'YARN'"
      sQuery = sQuery & "  WHEN 1 THEN 'LEA'"
      sQuery = sQuery & "  WHEN 2 THEN 'FABRIC'"

      sQuery = sQuery & "  ELSE ''"
      sQuery = sQuery & " END AS MeasurementType"
    End If
    If cmbCustomer.Text = "*" Then
      sQuery = sQuery & ", dbo.Job.CustomerName"
    End If
    If cmbOperator.Text = "*" Then
      sQuery = sQuery & ", dbo.Job.IDOperator"
    End If
    sQuery = sQuery & " FROM "
    sQuery = sQuery & "dbo.Job "
    sQuery = sQuery & "WHERE "
    ' The date range is always applied and BETWEEN includes both ends; @pDate1 and @pDate2 are
    ' bound from DtpStart and DtpEnd in ExecuteQuery.
    sQuery = sQuery & "dbo.Job.JobDate BETWEEN @pDate1 AND @pDate2 "

    ' A filter is added only for a concrete value, meaning neither "*" nor empty; the leading and
    ' trailing '%' make the parameter match anywhere inside the column.
    If cmbArticle.Text <> "*" And cmbArticle.Text <> "" Then
      sQuery = sQuery & "AND dbo.Job.Article LIKE '%' + @pArticle + '%' "
    End If
    If cmbMaterial.Text <> "*" And cmbMaterial.Text <> "" Then
      sQuery = sQuery & "AND dbo.Job.Material LIKE '%' + @pMaterial + '%' "
    End If
    If cmbMaterialType.Text <> "*" And cmbMaterialType.Text <> "" Then
      sQuery = sQuery & "AND dbo.Job.MaterialType LIKE '%' + @pMaterialType + '%' "
    End If

    ' Sample ID, nominal count and twists filter by equality, not LIKE, so only an exact value
    ' matches.
    If txbSampleID.Text <> "*" And txbSampleID.Text <> "" Then
      sQuery = sQuery & "AND dbo.Job.IdJob = @pSampleID "
    End If
    If txbNominalCount.Text <> "*" And txbNominalCount.Text <> "" Then
      sQuery = sQuery & "AND dbo.Job.NominalCount = @pNominalCount "
    End If
    If txbRitorti.Text <> "*" And txbRitorti.Text <> "" Then
      sQuery = sQuery & "AND dbo.Job.Twists = @pTwists "
    End If

    If cmbMeasureType.Text <> "*" And cmbMeasureType.Text <> "" Then
      ' These two filters use the combo's SelectedIndex as the stored code, so the order of the
      ' combo items must follow the codes decoded by the CASE expressions above. Example: index 2
      ' in cmbMeasureType filters MeasurementType = 2, shown as 'FABRIC'.
      sQuery = sQuery & "AND dbo.Job.MeasurementType = " & cmbMeasureType.SelectedIndex.ToString & " "
    End If

    If cmbCountUnit.Text <> "*" And cmbCountUnit.Text <> "" Then
      sQuery = sQuery & "AND dbo.Job.MCountUnit = " & cmbCountUnit.SelectedIndex.ToString & " "
    End If
    If cmbOperator.Text <> "*" And cmbOperator.Text <> "" Then
      sQuery = sQuery & "AND dbo.Job.IDOperator LIKE '%' + @pOperator + '%' "
    End If
    If cmbCustomer.Text <> "*" And cmbCustomer.Text <> "" Then
      sQuery = sQuery & "AND dbo.Job.CustomerName LIKE '%' + @pCustomer + '%' "
    End If

    sQuery = sQuery & "ORDER BY dbo.Job.IDjob"
    ' bRunning is False while txbQuery is written and True afterwards, even if it was False before
    ' the call. Clearing bQueryChanged means the next Retrieve rebuilds the query without asking,
    ' until the flag is set again.
    bRunning = False
    txbQuery.Text = sQuery
    bRunning = True
    bQueryChanged = False
    Return sQuery
  End Function
  ''' <summary>
  ''' All ten parameters are added whatever the command text holds, so both the built query and a
  ''' hand-edited one can refer to any of them.
  ''' </summary>
  Private Sub ExecuteQuery(ByVal squery As String)
    Dim cmd As New SqlClient.SqlCommand

    With cmd
      .Connection = MainConnection
      .CommandType = CommandType.Text
      .CommandText = squery
      .Parameters.AddWithValue("@pDate1", DtpStart.Value)
      .Parameters.AddWithValue("@pDate2", DtpEnd.Value)
      .Parameters.AddWithValue("@pArticle", cmbArticle.Text)
      .Parameters.AddWithValue("@pMaterial", cmbMaterial.Text)
      .Parameters.AddWithValue("@pMaterialType", cmbMaterialType.Text)
      .Parameters.AddWithValue("@pSampleID", txbSampleID.Text)
      .Parameters.AddWithValue("@pNominalCount", txbNominalCount.Text)
      .Parameters.AddWithValue("@pTwists", txbRitorti.Text)
      .Parameters.AddWithValue("@pOperator", cmbOperator.Text)
      .Parameters.AddWithValue("@pCustomer", cmbCustomer.Text)
      ' CommandTimeout is in seconds, so 600 allows a long search to run for up to ten minutes.
      .CommandTimeout = 600 ' 10 minuti
    End With
    Dim dataset As New DataSet
    Dim adapter As New SqlDataAdapter(cmd)
    ' If Fill throws, the method returns before binding, so the grid keeps showing the previous
    ' result and no message appears.
    Try
      adapter.Fill(dataset)
    Catch exc As Exception
      dataset = Nothing
      Exit Sub
    End Try
    ' Only the first result table is bound; a hand-edited query that returns several result sets
    ' shows just the first.
    DataGridView1.DataSource = dataset.Tables(0)
    DataGridView1.Visible = True
    DataGridView1.Enabled = True
  End Sub
  ''' <summary>
  ''' In retrieve layout the grid narrows from 1000 to 810 when ckbResultFields is checked, which
  ''' leaves room for GroupBoxReports beside it.
  ''' </summary>
  Private Sub ImpostaVisualePerRetrieveMode()
    GroupBoxReports.Visible = False
    If ckbResultFields.Checked Then
      DataGridView1.Width = 810
      GroupBoxReports.Visible = True
    Else
      DataGridView1.Width = 1000
      GroupBoxReports.Visible = False
    End If
    DataGridView1.Visible = True
    ckbPrintSelRowsOnly.Visible = True
    ckbFitToSheet.Visible = True
    ckbResultFields.Visible = True
  End Sub
  ''' <summary>
  ''' Trend layout hides the grid and every print and report option that the retrieve layout shows.
  ''' </summary>
  Private Sub ImpostaVisualePerTrendMode()
    GroupBoxReports.Visible = False
    DataGridView1.Visible = False
    ckbPrintSelRowsOnly.Visible = False
    ckbFitToSheet.Visible = False
    ckbResultFields.Visible = False
  End Sub
  ''' <summary>
  ''' sQuery here is local and hides the shared field, so a retrieve does not change the text the
  ''' Load handler stored.
  ''' </summary>
  Private Sub cmdRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRetrieve.Click
    Dim sQuery As String
    ImpostaVisualePerRetrieveMode()
    ' The edited text is checked before CostruisciQuery overwrites it and clears bQueryChanged.
    If bQueryChanged AndAlso MessageBox.Show("Query has been manually changed. Would you like to execute " & _
                         "this modified query?", "Query changed", MessageBoxButtons.YesNo, _
                         MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
      sQuery = txbQuery.Text
    Else
      sQuery = CostruisciQuery()
    End If
    ' bQueryInProgress stays True through the execution and the DoEvents pump, and is cleared only
    ' after the selection is reset.
    bQueryInProgress = True
    ExecuteQuery(sQuery)
    Application.DoEvents()
    ' Clearing the selection after the pending events are processed leaves the fresh result with
    ' no row selected.
    DataGridView1.ClearSelection()
    bQueryInProgress = False
  End Sub
  Private Sub cmdTrend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrend.Click
    ImpostaVisualePerTrendMode()
  End Sub
  ''' <summary>
  ''' The form disposes itself as it closes.
  ''' </summary>
  Private Sub frmDataRetrieve_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Me.Dispose()
  End Sub
  ''' <summary>The ToolBar of Mono's preview dialog: see frmDataRetrieve_Load.</summary>
  Private Sub PreviewToolBar_ButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs)
    ' Only the first ToolBar button is handled here; clicks on the other buttons are ignored by
    ' this handler.
    If CType(sender, ToolBar).Buttons.IndexOf(e.Button) = 0 Then
      cmdPrint_Click(sender, e)
    End If
  End Sub
  ''' <summary>
  ''' Order matters here: lists and combos are loaded, WipeFields clears the filters, "*" defaults
  ''' are set, and only then does the optional first query run against those values.
  ''' </summary>
  Private Sub frmDataRetrieve_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim li As Integer

    ObjGlobalization.SetControlsAttribute(Me)
    ' Mono's preview dialog only logs "do print here" from its print button, the first of its
    ' ToolBar: here it prints the previewed report as Print does, as on .NET, whose dialog has no
    ' ToolBar.
    For Each dlg As PrintPreviewDialog In {PrintPreviewDialog1, PrintPreviewDialog2}
      For Each c As Control In dlg.Controls
        If TypeOf c Is ToolBar Then AddHandler CType(c, ToolBar).ButtonClick, AddressOf PreviewToolBar_ButtonClick
      Next
    Next
    ' Settaggio del form
    '   centrale
    ImpostaVisualePerRetrieveMode()

    ' Inizializzazione oggetto clsDisplayResults
    bRunning = False
    ' Two separate instances are kept: objDisplayResults holds the report checklist and
    ' objPrintResults holds the print checklist, both filled by CaricaListe.
    objDisplayResults = New clsDisplayRes
    objPrintResults = New clsDisplayRes
    '
    '  centrale
    cmbElongationUnit.Items.Clear()
    ' The unit combos are refilled with a fixed number of entries from their description tables:
    ' four for elongation, five for force and four for tenacity.
    cmbElongationUnit.Items.Add(udmEDesc(0))
    cmbElongationUnit.Items.Add(udmEDesc(1))
    cmbElongationUnit.Items.Add(udmEDesc(2))
    cmbElongationUnit.Items.Add(udmEDesc(3))
    '   bottom
    cmbForceUnit.Items.Clear()
    cmbForceUnit.Items.Add(udmFDesc(0))
    cmbForceUnit.Items.Add(udmFDesc(1))
    cmbForceUnit.Items.Add(udmFDesc(2))
    cmbForceUnit.Items.Add(udmFDesc(3))
    cmbForceUnit.Items.Add(udmFDesc(4))
    '   bottom
    cmbTenacityUnit.Items.Clear()
    cmbTenacityUnit.Items.Add(udmTDesc(0))
    cmbTenacityUnit.Items.Add(udmTDesc(1))
    cmbTenacityUnit.Items.Add(udmTDesc(2))
    cmbTenacityUnit.Items.Add(udmTDesc(3))

    ' Pulizia dei campi
    WipeFields()
    ' Caricamento campi combo, rapporti, reports, print
    CaricaListe()
    ' Caricamento campi combo da archivio
    CaricaArticoli()
    CaricaMachine()
    CaricaMaterial()
    CaricaMaterialType()
    CaricaOperator()
    CaricaCustomer()


    ' These values are set after WipeFields has emptied the combos. The first query therefore
    ' returns the Material, MaterialType, Customer and Operator columns, and "*" in Article adds
    ' neither a column nor a filter.
    DataGridView1.Width = 1000
    cmbArticle.Text = "*"
    cmbMaterial.Text = "*"
    cmbMaterialType.Text = "*"
    cmbCustomer.Text = "*"
    cmbOperator.Text = "*"

    ' When iLastJobID is not -1, that job is read. If it is found, the dates are set from one day
    ' before to one day after its JOBDATE, a 48-hour window centred on the job, and the query runs
    ' at once.
    If iLastJobID <> -1 Then
      objJob.ActiveConnection = MainConnection
      objJob.IDJOB = iLastJobID
      objJob.IsTemporary = False
      objJob.GetData()
      If objJob.pFound Then
        ' Impostazione dei valori di default per le date
        DtpStart.Value = objJob.JOBDATE.AddDays(-1)
        DtpEnd.Value = objJob.JOBDATE.AddDays(+1)

        ' CostruisciQuery also sets bRunning to True here, before the end of Load.
        sQuery = CostruisciQuery()
        bQueryInProgress = True
        ExecuteQuery(sQuery)
        Application.DoEvents()
        DataGridView1.ClearSelection()
        bQueryInProgress = False

        ' Cerca il job appena salvato tra quelli caricati in griglia e lo evidenzia
        For li = 1 To DataGridView1.Rows.Count
          If DataGridView1.Rows(li - 1).Cells(0).Value = iLastJobID Then
            DataGridView1.Rows(li - 1).Selected = True
          End If
        Next li

      End If
    End If
    ' bRunning is set again at the end, which covers the case where no job was loaded and
    ' CostruisciQuery never ran.
    bRunning = True


  End Sub
  ''' <summary>
  ''' Every filter is emptied and the date range reset to the last 24 hours ending now. The Load
  ''' handler then puts "*" back into five of the combos.
  ''' </summary>
  Private Sub WipeFields()
    cmbArticle.Text = ""
    cmbMaterial.Text = ""
    cmbMaterialType.Text = ""
    cmbMachineName.Text = ""
    DtpStart.Value = Now.AddDays(-1)
    DtpEnd.Value = Now

    txbSampleID.Text = ""
    txbNominalCount.Text = ""
    txbRitorti.Text = ""
    txbComment1.Text = ""
    txbComment2.Text = ""
    cmbOperator.Text = ""
    cmbCustomer.Text = ""


    cmbElongationUnit.Text = ""
    cmbForceUnit.Text = ""
    cmbMeasureType.Text = ""
    cmbCountUnit.Text = ""
    cmbTenacityUnit.Text = ""
    ckbPrintSelRowsOnly.Checked = False
    ckbFitToSheet.Checked = False
  End Sub
  ''' <summary>
  ''' Lists distinct non-empty articles in sorted order. The combo is cleared before the query, so
  ''' after a failure it stays empty and the error text is shown in frmMsgBox with a localized title
  ''' and a single OK button.
  ''' </summary>
  Private Sub CaricaArticoli()
    Dim row As DataRow
    Dim ds As New DataSet()
    Dim cmd As New SqlClient.SqlCommand()

    cmd.Connection = MainConnection
    cmd.CommandType = CommandType.Text
    cmd.CommandText = "SELECT  DISTINCT ARTICLE FROM JOB WHERE ARTICLE <> '' " & _
                      "ORDER BY ARTICLE"
    cmbArticle.Items.Clear()
    Try
      Dim adapter As New SqlDataAdapter(cmd)
      adapter.Fill(ds)
      For Each row In ds.Tables(0).Rows
        cmbArticle.Items.Add(row(0))
      Next
    Catch ex As Exception
      With frmMsgBox
        .mboxFormText = ObjGlobalization.GetMessage("ZError", "")
        .mboxMsgText = ex.Message
        .mboxIcon = frmMsgBox.IconType.iWarning
        .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
        .mboxCmd2Text = ""
        .mboxCmd3Text = ""
        .ShowDialog()
      End With
    End Try
  End Sub
  ''' <summary>
  ''' Same pattern as CaricaArticoli, but machine names come from the TEST table rather than JOB.
  ''' </summary>
  Private Sub CaricaMachine()
    Dim row As DataRow
    Dim ds As New DataSet()
    Dim cmd As New SqlClient.SqlCommand()

    cmd.Connection = MainConnection
    cmd.CommandType = CommandType.Text
    cmd.CommandText = "SELECT DISTINCT MACHINENAME FROM TEST WHERE MACHINENAME <> '' " & _
                      "ORDER BY MACHINENAME"
    cmbMachineName.Items.Clear()
    Try
      Dim adapter As New SqlDataAdapter(cmd)
      adapter.Fill(ds)
      For Each row In ds.Tables(0).Rows
        cmbMachineName.Items.Add(row(0))
      Next
    Catch ex As Exception
      With frmMsgBox
        .mboxFormText = ObjGlobalization.GetMessage("ZError", "")
        .mboxMsgText = ex.Message
        .mboxIcon = frmMsgBox.IconType.iWarning
        .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
        .mboxCmd2Text = ""
        .mboxCmd3Text = ""
        .ShowDialog()
      End With
    End Try
  End Sub
  ''' <summary>
  ''' Same pattern as CaricaArticoli, applied to MATERIAL.
  ''' </summary>
  Private Sub CaricaMaterial()
    Dim row As DataRow
    Dim ds As New DataSet()
    Dim cmd As New SqlClient.SqlCommand()

    cmd.Connection = MainConnection
    cmd.CommandType = CommandType.Text
    cmd.CommandText = "SELECT  DISTINCT MATERIAL FROM JOB WHERE MATERIAL <> '' " & _
                      "ORDER BY MATERIAL"
    cmbMaterial.Items.Clear()
    Try
      Dim adapter As New SqlDataAdapter(cmd)
      adapter.Fill(ds)
      For Each row In ds.Tables(0).Rows
        cmbMaterial.Items.Add(row(0))
      Next
    Catch ex As Exception
      With frmMsgBox
        .mboxFormText = ObjGlobalization.GetMessage("ZError", "")
        .mboxMsgText = ex.Message
        .mboxIcon = frmMsgBox.IconType.iWarning
        .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
        .mboxCmd2Text = ""
        .mboxCmd3Text = ""
        .ShowDialog()
      End With
    End Try
  End Sub
  ''' <summary>
  ''' Same pattern as CaricaArticoli, applied to MATERIALTYPE.
  ''' </summary>
  Private Sub CaricaMaterialType()
    Dim row As DataRow
    Dim ds As New DataSet()
    Dim cmd As New SqlClient.SqlCommand()

    cmd.Connection = MainConnection
    cmd.CommandType = CommandType.Text
    cmd.CommandText = "SELECT  DISTINCT MATERIALTYPE FROM JOB WHERE MATERIALTYPE <> '' " & _
                      "ORDER BY MATERIALTYPE"
    cmbMaterialType.Items.Clear()
    Try
      Dim adapter As New SqlDataAdapter(cmd)
      adapter.Fill(ds)
      For Each row In ds.Tables(0).Rows
        cmbMaterialType.Items.Add(row(0))
      Next
    Catch ex As Exception
      With frmMsgBox
        .mboxFormText = ObjGlobalization.GetMessage("ZError", "")
        .mboxMsgText = ex.Message
        .mboxIcon = frmMsgBox.IconType.iWarning
        .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
        .mboxCmd2Text = ""
        .mboxCmd3Text = ""
        .ShowDialog()
      End With
    End Try
  End Sub
  ''' <summary>
  ''' Same pattern as CaricaArticoli, applied to CUSTOMERNAME.
  ''' </summary>
  Private Sub CaricaCustomer()
    Dim row As DataRow
    Dim ds As New DataSet()
    Dim cmd As New SqlClient.SqlCommand()

    cmd.Connection = MainConnection
    cmd.CommandType = CommandType.Text
    cmd.CommandText = "SELECT  DISTINCT CUSTOMERNAME FROM JOB WHERE CUSTOMERNAME <> '' " & _
                      "ORDER BY CUSTOMERNAME"
    cmbCustomer.Items.Clear()
    Try
      Dim adapter As New SqlDataAdapter(cmd)
      adapter.Fill(ds)
      For Each row In ds.Tables(0).Rows
        cmbCustomer.Items.Add(row(0))
      Next
    Catch ex As Exception
      With frmMsgBox
        .mboxFormText = ObjGlobalization.GetMessage("ZError", "")
        .mboxMsgText = ex.Message
        .mboxIcon = frmMsgBox.IconType.iWarning
        .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
        .mboxCmd2Text = ""
        .mboxCmd3Text = ""
        .ShowDialog()
      End With
    End Try
  End Sub
  ''' <summary>
  ''' Same pattern as CaricaArticoli, applied to IDOPERATOR.
  ''' </summary>
  Private Sub CaricaOperator()
    Dim row As DataRow
    Dim ds As New DataSet()
    Dim cmd As New SqlClient.SqlCommand()

    cmd.Connection = MainConnection
    cmd.CommandType = CommandType.Text
    cmd.CommandText = "SELECT  DISTINCT IDOPERATOR FROM JOB WHERE IDOPERATOR <> '' " & _
                      "ORDER BY IDOPERATOR"
    cmbOperator.Items.Clear()
    Try
      Dim adapter As New SqlDataAdapter(cmd)
      adapter.Fill(ds)
      For Each row In ds.Tables(0).Rows
        cmbOperator.Items.Add(row(0))
      Next
    Catch ex As Exception
      With frmMsgBox
        .mboxFormText = ObjGlobalization.GetMessage("ZError", "")
        .mboxMsgText = ex.Message
        .mboxIcon = frmMsgBox.IconType.iWarning
        .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
        .mboxCmd2Text = ""
        .mboxCmd3Text = ""
        .ShowDialog()
      End With
    End Try
  End Sub

  ''' <summary>
  ''' Each grid row is built from a four-slot array: the state image, the description, the item
  ''' index, and a state code of 0 for unchecked, 1 for checked or 2 for a separator. The same array
  ''' is reused for every row of both grids.
  ''' </summary>
  Private Sub CaricaListe()
    Dim li As Integer
    Dim row(3)

    ' Da objDisplayResults a dgReports
    With objDisplayResults
      .Initialize()
      .AddItem("B.Tenacity RKM", 1, False, False, True)          ' Tenacity at RKM
      .AddItem("B.Tenacity", 2, False, False, True)        ' Tenacity negli altri casi
      .AddItem("B.Force", 3, False, False, True)           ' Max force
      .AddItem("B.Elongation", 4, False, False, True)      ' Elongation at break
      .AddItem("B.Work done", 5, False, False, True)       ' Work done
      .AddItem("B.Time", 6, False, False, True)
      .AddItem("-", 7, True, False, True)              ' Non ci sono blocchi nel gruppo
      .AddItem("Statistical block - Min", 8, False, False, True) ' Statistical block
      .AddItem("Statistical block - Avg", 9, False, False, True) ' Statistical block
      .AddItem("Statistical block - Max", 10, False, False, True) ' Statistical block
      .AddItem("Statistical block - CV%", 11, False, False, True) ' Statistical block
      .AddItem("Statistical block - Q95%", 12, False, False, True) ' Statistical block
      .AddItem("Statistical block - Q99%", 13, False, False, True) ' Statistical block
      .AddItem("-", 14, True, False, True)              ' Non ci sono blocchi nel gruppo
      .AddItem("Limit values - Force", 15, False, False, True)
      .AddItem("Limit values - Elongation", 16, False, False, True)
      .AddItem("Partial work done - Force", 17, False, False, True) ' Force partial Work done
      .AddItem("Partial work done - Elongation", 18, False, False, True) ' Elongation partial Work done 
      .AddItem("Secant Modulus - Force", 19, False, False, True)
      .AddItem("Secant Modulus - Elongation", 20, False, False, True)
      .AddItem("Young's Modulus", 21, False, False, True)   ' Young's modulus
      .AddItem("Initial Modulus I", 22, False, False, True)
      .AddItem("Initial Modulus II", 23, False, False, True)
      .AddItem("Elongation at force", 24, False, False, True)
      .AddItem("Force at elongation", 25, False, False, True)
    End With
    dgReports.Rows.Clear()
    ' The bound 25 matches the 25 AddItem calls above, so adding an item also means raising this
    ' bound.
    For li = 1 To 25
      ' GetItem(li) is followed by reads of DisplayResItem, so each row is built from the item
      ' picked by li.
      objDisplayResults.GetItem(li)
      ' Rows whose ItemType is True are drawn as separators, with a blank image, a line of "=" and
      ' state 2; all other rows show checked or unchecked from ItemValue.
      If objDisplayResults.DisplayResItem.ItemType = True Then
        row(0) = My.Resources.Resource1.Empty
        row(1) = "= = = = = = = = = = = = ="
        row(3) = 2
      Else
        If objDisplayResults.DisplayResItem.ItemValue = 0 Then
          row(0) = My.Resources.Resource1.Unchecked
          row(3) = 0
        Else
          row(0) = My.Resources.Resource1.Checked
          row(3) = 1
        End If
        row(1) = objDisplayResults.DisplayResItem.ItemDesc
      End If
      row(2) = objDisplayResults.DisplayResItem.ItemIndex
      dgReports.Rows.Add(row)
    Next
    ' CurrentCell can be Nothing, and the exception that raises is ignored, so loading continues.
    Try ' Deseleziona la prima riga, deve fare così
      dgReports.CurrentCell.Selected = False
    Catch ex As Exception
    End Try

    ' Preparazione delle liste di print
    With objPrintResults
      .Initialize()
      .AddItem("Print numerical", 1, False, False, True)         ' Print numerical 
      .AddItem("Print groupped graphs", 2, False, False, True)         ' Print groupped graphs
      .AddItem("Print single graphs", 3, False, False, True)         ' Print single graphs
    End With
    dgPrintNum.Rows.Clear()
    ' The same row-building logic as the report grid, here over the three print entries.
    For li = 1 To 3
      objPrintResults.GetItem(li)
      If objPrintResults.DisplayResItem.ItemType = True Then
        row(0) = My.Resources.Resource1.Empty
        row(1) = "= = = = = = = = = = = = ="
        row(3) = 2
      Else
        If objPrintResults.DisplayResItem.ItemValue = 0 Then
          row(0) = My.Resources.Resource1.Unchecked
          row(3) = 0
        Else
          row(0) = My.Resources.Resource1.Checked
          row(3) = 1
        End If
        row(1) = objPrintResults.DisplayResItem.ItemDesc
      End If
      row(2) = objPrintResults.DisplayResItem.ItemIndex
      dgPrintNum.Rows.Add(row)
    Next
    Try ' Deseleziona la prima riga, deve fare così
      dgPrintNum.CurrentCell.Selected = False
    Catch ex As Exception
      Exit Sub
    End Try

  End Sub

  ''' <summary>
  ''' State 0 becomes checked and any other state, separator state 2 included, takes the else branch
  ''' and becomes unchecked. The index in cell 2 tells objDisplayResults which item to update.
  ''' </summary>
  Private Sub dgReports_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgReports.CellClick
    If dgReports.CurrentRow.Cells(3).Value = 0 Then
      ' É "unchecked" lo fa diventare "checked"
      dgReports.CurrentRow.Cells(0).Value = My.Resources.Resource1.Checked
      dgReports.CurrentRow.Cells(3).Value = 1
      objDisplayResults.SetItemValue(dgReports.CurrentRow.Cells(2).Value, 1)
    Else
      ' É "checked" lo fa diventare "unchecked"
      dgReports.CurrentRow.Cells(0).Value = My.Resources.Resource1.Unchecked
      dgReports.CurrentRow.Cells(3).Value = 0
      objDisplayResults.SetItemValue(dgReports.CurrentRow.Cells(2).Value, 0)
    End If
    ' Selection moves from the image cell to the description cell after each toggle.
    dgReports.CurrentRow.Cells(0).Selected = False
    dgReports.CurrentRow.Cells(1).Selected = True

  End Sub

#End Region

End Class
