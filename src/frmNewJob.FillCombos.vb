' Fills the new-job form's combo boxes with choice lists. Three loaders each run a DISTINCT,
' sorted query over one column of the JOB table through the shared MainConnection. The choices
' offered are therefore values already stored on earlier jobs. On any failure these loaders show
' the exception text in the modal frmMsgBox with a localized title and button. The language loader
' instead reads the in-memory tbLang table and makes no query.
Imports System.Data.SqlClient

Partial Public Class frmNewJob
    Inherits System.Windows.Forms.Form

    Private Sub CaricaOperator()
        Dim ds As New DataSet
        Dim oCmd As New SqlCommand
        oCmd.Connection = MainConnection
        oCmd.CommandType = CommandType.Text
        oCmd.CommandText = "SELECT  DISTINCT IDOPERATOR FROM JOB ORDER BY IDOPERATOR"
        ' Cleared before the query runs, so a failed query leaves the list empty rather than
        ' holding stale entries.
        cmbOperator.Items.Clear()
        Try
            Dim da As New SqlDataAdapter(oCmd)
            ' Fill puts the result in a single table, read below as Tables(0); it opens and closes
            ' MainConnection itself when the connection is closed.
            da.Fill(ds)
            For Each r As DataRow In ds.Tables(0).Rows
                cmbOperator.Items.Add(r(0))
            Next
        Catch ex As Exception
            With frmMsgBox
                .mboxFormText = ObjGlobalization.GetMessage("ZError", "")
                .mboxMsgText = ex.Message
                .mboxIcon = frmMsgBox.IconType.iError
                .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
                ' The second and third button texts are set empty, and only the first gets the
                ' localized OK text.
                .mboxCmd2Text = ""
                .mboxCmd3Text = ""
                .ShowDialog()
            End With
        End Try
    End Sub

    Private Sub CaricaMaterial()
        Dim ds As New DataSet
        Dim oCmd As New SqlCommand
        oCmd.Connection = MainConnection
        oCmd.CommandType = CommandType.Text
        oCmd.CommandText = "SELECT  DISTINCT MATERIAL FROM JOB ORDER BY MATERIAL"
        cmbMaterial.Items.Clear()
        Try
            Dim da As New SqlDataAdapter(oCmd)
            da.Fill(ds)
            For Each r As DataRow In ds.Tables(0).Rows
                cmbMaterial.Items.Add(r(0))
            Next
        Catch ex As Exception
            With frmMsgBox
                .mboxFormText = ObjGlobalization.GetMessage("ZError", "")
                .mboxMsgText = ex.Message
                .mboxIcon = frmMsgBox.IconType.iError
                .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
                .mboxCmd2Text = ""
                .mboxCmd3Text = ""
                .ShowDialog()
            End With
        End Try
    End Sub

    Private Sub CaricaMaterialType()
        Dim ds As New DataSet
        Dim oCmd As New SqlCommand
        oCmd.Connection = MainConnection
        oCmd.CommandType = CommandType.Text
        oCmd.CommandText = "SELECT  DISTINCT MATERIALTYPE FROM JOB ORDER BY MATERIALTYPE"
        cmbMaterialType.Items.Clear()
        Try
            Dim da As New SqlDataAdapter(oCmd)
            da.Fill(ds)
            For Each r As DataRow In ds.Tables(0).Rows
                cmbMaterialType.Items.Add(r(0))
            Next
        Catch ex As Exception
            With frmMsgBox
                .mboxFormText = ObjGlobalization.GetMessage("ZError", "")
                .mboxMsgText = ex.Message
                .mboxIcon = frmMsgBox.IconType.iError
                .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
                .mboxCmd2Text = ""
                .mboxCmd3Text = ""
                .ShowDialog()
            End With
        End Try
    End Sub

    Private Sub CaricaLingue()
        cmbPrintLanguage1.Items.Clear()
        cmbPrintLanguage2.Items.Clear()
        For Each row As DataRow In tbLang.Rows
            ' Joins columns 1 and 2 of each row, so "EN" and "English" give "EN - English". Both
            ' lists get the same items in tbLang's row order, so a selected index in either maps
            ' to the same tbLang row.
            cmbPrintLanguage1.Items.Add(row(1) + " - " + row(2))
            cmbPrintLanguage2.Items.Add(row(1) + " - " + row(2))
        Next
    End Sub

End Class
