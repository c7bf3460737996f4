''' <summary>
''' Loads program definitions from Programs.xml, with its schema, into the Programs dataset. It then
''' shows each program's name in the grid, with the IdProgram column hidden. Clicking a cell or
''' pressing a key in the grid makes the selected program's PROGRAM row current in objProgram. The
''' three buttons instead give objProgram a new row, call ClassInit and then Set_YARN, Set_LEA or
''' Set_FABRIC. Every choice closes the form, which disposes itself on closing. LoadProgram reads
''' the same dataset that Load filled.
''' </summary>
Public Class frmSelectProg
    Dim Programs As New dsProg
 
    Private Sub frmPrograms_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmPrograms_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'Imposto la lingua
        ObjGlobalization.SetControlsAttribute(Me)
        Try
            'Leggo le configurazione
            Programs.ReadXml(Application.StartupPath & "\App_LocalResource\Programs.xml", XmlReadMode.ReadSchema)

            'Inizializzo la gridview
            Dim TProgram As DataTable = Programs.Tables("PROGRAM")
            ' The copy keeps only these two columns, so the grid shows only the name. The inner
            ' loop copies values by column name, so each name added here must also exist in
            ' PROGRAM.
            Dim OutT As New DataTable

            'Creo lo schema
            OutT.Columns.Add(TProgram.Columns("IdProgram").ColumnName, GetType(Integer))
            OutT.Columns.Add(TProgram.Columns("Program_Name").ColumnName, GetType(String))

            Dim row As DataRow, TheRow As DataRow, vColumn As DataColumn
            For Each row In TProgram.Rows
                TheRow = OutT.NewRow
                For Each vColumn In OutT.Columns
                    TheRow(vColumn.ColumnName) = row(vColumn.ColumnName)
                Next
                OutT.Rows.Add(TheRow)
            Next
            'Imposto le modifiche
            Me.DataGridView1.DataSource = OutT
            ' The hidden id is still read by LoadProgram case 0 to look up the full row.
            Me.DataGridView1.Columns(0).Visible = False
            Me.DataGridView1.Columns(1).Width = 390
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Without a current row there is nothing to select, and case 0 would fail reading its id
        ' cell.
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        LoadProgram(0)
        Me.Close()
    End Sub

    Private Sub DataGridView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataGridView1.KeyPress
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        LoadProgram(0)
        Me.Close()
    End Sub

    '****** Test YARN
    Private Sub cmd1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd1.Click
        LoadProgram(1)
        Me.Close()
    End Sub
    '****** Test LEA
    Private Sub cmd2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd2.Click
        LoadProgram(2)
        Me.Close()
    End Sub
    '****** Test FABRIC
    Private Sub cmd3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd3.Click
        LoadProgram(3)
        Me.Close()
    End Sub
    Private Sub LoadProgram(ByVal iType As Integer)
        Dim TProgram As DataTable = Programs.Tables("PROGRAM")

        Select Case iType
            Case -1
                With objProgram
                    ' NewRow gives a row with PROGRAM's schema that is not yet added to the table.
                    .TableRow = TProgram.NewRow
                    .ClassInit()
                End With

            Case 0
                ' A hidden id of 7 builds the filter "IDProgram = 7", and the first matching
                ' PROGRAM row becomes current.
                objProgram.TableRow = TProgram.Select("IDProgram = " & DataGridView1.CurrentRow.Cells(0).Value.ToString)(0)

            Case 1
                'new Yarn
                With objProgram
                    .TableRow = TProgram.NewRow
                    .ClassInit()
                    .Set_YARN()
                End With

            Case 2
                'new Lea
                With objProgram
                    .TableRow = TProgram.NewRow
                    .ClassInit()
                    .Set_LEA()
                End With

            Case 3
                'new Fabric
                With objProgram
                    .TableRow = TProgram.NewRow
                    .ClassInit()
                    .Set_FABRIC()
                End With
        End Select

        ' This runs for every iType, including values that match no case.
        gbFormExited = False
    End Sub
End Class
