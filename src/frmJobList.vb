' Lists the jobs from the JOB table in a grid, sorted by article, and lets the user pick one by
' double-clicking. The chosen IDJOB is left in the shared ThatJob value, which stays -1 if the
' form closes without a pick. Loading the form resets ThatJob and then fills the grid over the
' shared MainConnection.
Imports System.Data.SqlClient

Public Class frmJobList

    Private Sub frmJobList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Resetting before loading means a caller that reads ThatJob after the dialog closes sees
        ' -1 when nothing was chosen.
        ThatJob = -1
        CaricaJob()

    End Sub

    Private Sub CaricaJob()

        Dim MyDataSet As New DataSet
        Dim MyCmd As New SqlCommand

        MyCmd.Connection = MainConnection
        MyCmd.CommandType = CommandType.Text
        MyCmd.CommandText = "SELECT IDJOB, ARTICLE FROM JOB ORDER BY ARTICLE"

        Try
            Dim dataAdapter As New SqlDataAdapter(MyCmd)
            dataAdapter.Fill(MyDataSet)

            DataGridView1.DataSource = MyDataSet.Tables(0)

            'cambio l'aspetto e la dimensione delle colonne
            DataGridView1.Columns(0).Width = (DataGridView1.Width - 30) / 4
            ' Column 0 gets a quarter of the grid width less 30 pixels and column 1 the remainder,
            ' so a grid 430 wide gives 100 and 300.
            DataGridView1.Columns(1).Width = DataGridView1.Width - 30 - DataGridView1.Columns(0).Width

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick


        ' Double-clicking a header gives RowIndex -1, which is ignored.
        If e.RowIndex < 0 Then Exit Sub
        ' Cell 0 is IDJOB because of the column order in the SELECT.
        ThatJob = DataGridView1.Rows(e.RowIndex).Cells(0).Value
        Me.Close()
    End Sub
End Class
