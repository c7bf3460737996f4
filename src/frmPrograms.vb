Imports System.Windows.Forms
''' <summary>
''' This screen lists the programs from Programs.xml. All changes are made in the Programs dataset,
''' and every action closes the form.
''' </summary>
Public Class frmPrograms

    Private Programs As New dsProg
    Private bSkipSave As Boolean

    'dataset temporaneo


#Region "Form Events"

    Private Sub frmPrograms_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' dispose all
        Try
            ' Every button handler ends with Me.Close, so this is the only place where additions,
            ' copies, edits and deletions reach the file. The schema is written inline so that the
            ' ReadSchema load can rebuild the tables.
            If Not bSkipSave Then
                Programs.WriteXml(Application.StartupPath & "\App_LocalResource\Programs.xml", XmlWriteMode.WriteSchema)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Dispose()
    End Sub


    Private Sub frmPrograms_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '*** translate form
        ObjGlobalization.SetControlsAttribute(Me)

        Try

            Dim objRowP As DataRow, objTableP As DataTable

            ' This depends on the inline schema written at close. A file that exists but cannot be
            ' read is reported and left as it is at close; a missing one is written then.
            bSkipSave = System.IO.File.Exists(Application.StartupPath & "\App_LocalResource\Programs.xml")
            Programs.ReadXml(Application.StartupPath & "\App_LocalResource\Programs.xml", XmlReadMode.ReadSchema)
            bSkipSave = False

            objTableP = Programs.Tables("PROGRAM")

            ' The grid is bound to a copy holding only the id and the name, so grid edits never
            ' touch Programs; rows are found again by IdProgram.
            Dim NewTable As New DataTable
            NewTable.Columns.Add(objTableP.Columns("IdProgram").ColumnName, GetType(Integer))
            NewTable.Columns.Add(objTableP.Columns("Program_Name").ColumnName, GetType(String))


            For Each objRowP In objTableP.Rows

                Dim objNewRow As DataRow, objCol As DataColumn
                objNewRow = NewTable.NewRow
                For Each objCol In NewTable.Columns
                    objNewRow(objCol.ColumnName) = objRowP(objCol.ColumnName)
                Next

                NewTable.Rows.Add(objNewRow)
            Next

            DataGridView1.DataSource = NewTable

            ' The hidden column 0 still holds the id that the handlers read from the current row.
            DataGridView1.Columns(0).Visible = False
            DataGridView1.Columns(1).Width = 390

        Catch ex As Exception
            If bSkipSave Then
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

#End Region

#Region "New program event"

    Private Sub cmdNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuovo.Click

        Dim objTable As DataTable
        Dim objRow() As DataRow
        Dim objNewValues() As Object
        Dim i As Integer

        '----- inserimento nome nuovo programma
        ' ----- convalida digitazione 
        objTable = Programs.Tables("PROGRAM")
        ' The bound is Count - 1, so the array has one element per column.
        ReDim objNewValues(objTable.Columns.Count - 1)

        ProgramName = InputBox(ObjGlobalization.GetMessage("Msg104", ""), ObjGlobalization.GetMessage("ZInput", ""))

        If ProgramName = "" Then

            With frmMsgBox
                ' ----- modify form text
                .mboxFormText = ObjGlobalization.GetMessage("ZError", "")

                ' ----- modify label text
                .mboxMsgText = ObjGlobalization.GetMessage("Msg105", "")

                ' ----- display error icon
                .mboxIcon = frmMsgBox.IconType.iError

                ' ----- modify buttons
                .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
                .mboxCmd2Text = String.Empty
                .mboxCmd3Text = String.Empty

                ' ----- show the result
                .ShowDialog()


            End With
            Exit Sub
        Else

            For i = 0 To objTable.Columns.Count - 1
                objNewValues(i) = 0
            Next

            '----- find the max value of the field IdPrymaryKey and increment by 1 
            objRow = objTable.Select()
            If objRow.Count > 0 Then
                ' The new id is the id of the last row returned plus one, so rows with ids 1, 2, 7
                ' and 7 last give 8.
                objNewValues(0) = objRow(objRow.Count - 1).Item(0) + 1
            Else
                ' An empty table starts numbering at 1.
                objNewValues(0) = 1
            End If

            ' Values are placed by column position, so the column order of PROGRAM matters: column
            ' 1 gets the creation time, the second-to-last the name, the last an empty string.
            objNewValues(1) = Now
            objNewValues(objTable.Columns.Count - 2) = ProgramName
            objNewValues(objTable.Columns.Count - 1) = ""

            '----- create the new row on PROGRAM table in the 
            With frmNewJob
                ' A new program uses RunMode 1; modify and copy use 2.
                .RunMode = 1
                ' Rows.Add returns the row already added to the table, so the editor works on a
                ' row that is saved at close.
                .ProgramRow.TableRow = objTable.Rows.Add(objNewValues)
                .ShowDialog()

            End With


            Me.Close()


        End If

    End Sub

#End Region

#Region "Edit program event"
    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click
        Dim objTable As DataTable

        objTable = Programs.Tables("PROGRAM")
        If Me.DataGridView1.CurrentRow Is Nothing Then Exit Sub

        ' This needs a current row in the grid and takes the first row whose id matches.
        objProgram.TableRow = objTable.Select("IDProgram = " & Me.DataGridView1.CurrentRow.Cells.Item(0).Value.ToString)(0)
        ProgramName = objProgram.PROGRAM_NAME

        With frmNewJob
            .RunMode = 2
            .ProgramRow.TableRow = objTable.Select("IDProgram = " & Me.DataGridView1.CurrentRow.Cells.Item(0).Value.ToString)(0)
            .ShowDialog()
        End With


        Me.Close()


    End Sub

#End Region

#Region "Delete program event"

    Private Sub cmdElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdElimina.Click

        Dim objTable As DataTable
        If Me.DataGridView1.CurrentRow Is Nothing Then Exit Sub

        ' ----- carica messaggio di warning
        With frmMsgBox
            ' ----- modify form text
            .mboxFormText = ObjGlobalization.GetMessage("ZWarn", "")

            ' ----- modify label text
            .mboxMsgText = ObjGlobalization.GetMessage("ZDelRow", "")

            ' ----- display warning icon
            .mboxIcon = frmMsgBox.IconType.iQuestion

            ' ----- modify buttons
            .mboxCmd1Text = ObjGlobalization.GetMessage("Zyes", "")
            .mboxCmd2Text = ObjGlobalization.GetMessage("ZNo", "")
            .mboxCmd3Text = String.Empty

            ' ----- modify pressed button tags
            .mboxCmd1Tag = "Yes"
            .mboxCmd2Tag = "No"
            .mboxCmd3Tag = String.Empty

            ' ----- show the result
            .ShowDialog()

            If .mboxRetVal = "Yes" Then
                '----- delete the row
                objTable = Programs.Tables("PROGRAM")
                ' Delete only marks the row; it is left out of the file when the dataset is
                ' written at close.
                objTable.Select("IDProgram = " & Me.DataGridView1.CurrentRow.Cells.Item(0).Value.ToString)(0).Delete()

            End If
        End With

        ' The form closes whether or not the deletion was confirmed.
        Me.Close()

    End Sub
#End Region

#Region "Copy program event"

    Private Sub cmdCopia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopia.Click

        ' This is reset first so that a value left over from an earlier call cannot start a copy.
        giOutMessage = 0

        Dim objTabOld As DataTable
        Dim objRow() As DataRow
        Dim NewProgRow As clsProgram
        Dim i As Integer
        Dim curProgID As Integer
        If Me.DataGridView1.CurrentRow Is Nothing Then Exit Sub

        ' ----- carica messaggio di warning
        With frmMsgBox
            ' ----- modify form text
            .mboxFormText = ObjGlobalization.GetMessage("ZWarn", "")

            ' ----- modify label text
            .mboxMsgText = ObjGlobalization.GetMessage("ZCpyRow", "")

            ' ----- display warning icon
            .mboxIcon = frmMsgBox.IconType.iQuestion

            ' ----- modify buttons
            .mboxCmd1Text = ObjGlobalization.GetMessage("ZYes", "")
            .mboxCmd2Text = ObjGlobalization.GetMessage("ZNo", "")
            .mboxCmd3Text = String.Empty

            ' ----- modify pressed button tags
            .mboxCmd1Tag = "Yes"
            .mboxCmd2Tag = "No"
            .mboxCmd3Tag = String.Empty

            ' ----- show the result
            .ShowDialog()

            If .mboxRetVal = "Yes" Then

                giOutMessage = 1

            End If
        End With

        '--- if choice is yes into the warning windows the copy program is possible
        If giOutMessage = 1 Then
            Dim prgName As String, OldPrgName As String

            OldPrgName = CType(Me.DataGridView1.CurrentRow.Cells.Item(1).Value, String)
            prgName = ""

            prgName = InputBox(ObjGlobalization.GetMessage("Msg104", ""), ObjGlobalization.GetMessage("ZInput", ""), OldPrgName)

            ' An unchanged name is rejected before the empty check. InputBox returns an empty
            ' string on Cancel, so the next check also covers Cancel.
            If OldPrgName = prgName Then
                With frmMsgBox
                    ' ----- modify form text
                    .mboxFormText = ObjGlobalization.GetMessage("ZError", "")

                    ' ----- modify label text
                    .mboxMsgText = ObjGlobalization.GetMessage("Msg106", "")

                    ' ----- display error icon
                    .mboxIcon = frmMsgBox.IconType.iError

                    ' ----- modify buttons
                    .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
                    .mboxCmd2Text = String.Empty
                    .mboxCmd3Text = String.Empty

                    ' ----- show the result
                    .ShowDialog()


                End With
                Exit Sub
            End If

            If prgName = "" Then

                With frmMsgBox
                    ' ----- modify form text
                    .mboxFormText = ObjGlobalization.GetMessage("ZError", "")

                    ' ----- modify label text
                    .mboxMsgText = ObjGlobalization.GetMessage("Msg105", "")

                    ' ----- display error icon
                    .mboxIcon = frmMsgBox.IconType.iError

                    ' ----- modify buttons
                    .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
                    .mboxCmd2Text = String.Empty
                    .mboxCmd3Text = String.Empty

                    ' ----- show the result
                    .ShowDialog()


                End With
                Exit Sub
            End If

            objTabOld = Programs.Tables("PROGRAM")

            '----- Check the program name value don't exist ----------
            For i = 0 To objTabOld.Rows.Count - 1
                ' The comparison is exact and case-sensitive against every program name in the
                ' table.
                If prgName = objTabOld.Rows(i).Item("PROGRAM_NAME").ToString Then
                    With frmMsgBox
                        ' ----- modify form text
                        .mboxFormText = ObjGlobalization.GetMessage("ZError", "")

                        ' ----- modify label text
                        .mboxMsgText = ObjGlobalization.GetMessage("Msg106", "")

                        ' ----- display error icon
                        .mboxIcon = frmMsgBox.IconType.iError

                        ' ----- modify buttons
                        .mboxCmd1Text = ObjGlobalization.GetMessage("ZOk", "")
                        .mboxCmd2Text = String.Empty
                        .mboxCmd3Text = String.Empty

                        ' ----- show the result
                        .ShowDialog()


                    End With
                    Exit Sub

                End If
            Next

            NewProgRow = New clsProgram

            '----- create the temporary new row on PROGRAM table in the dataset 
            objProgram.TableRow = objTabOld.Select("IDProgram = " & Me.DataGridView1.CurrentRow.Cells.Item(0).Value.ToString)(0)

            NewProgRow.TableRow = objTabOld.NewRow

            ' Column 0, the id, is skipped so the copy does not duplicate the source id; every
            ' other column is copied by position.
            For i = 1 To objTabOld.Columns.Count - 1
                NewProgRow.TableRow(i) = objProgram.TableRow(i)
            Next


            '--- change the new program name
            NewProgRow.TableRow("PROGRAM_NAME") = prgName
            ProgramName = prgName

            '--- add the new row program into PROGRAM table
            objTabOld.Rows.Add(NewProgRow.TableRow)

            '--- find the ID value of the new program inserted
            objRow = objTabOld.Select()
            ' The copied row's id is read back as the id of the last row returned by Select(),
            ' which relies on the row just added coming last; the editor is then opened on that
            ' id.
            curProgID = objRow(objRow.Count - 1).Item(0)

            '--- call the configuration form passign the new ID program
            With frmNewJob
                .RunMode = 2
                .ProgramRow.TableRow = objTabOld.Select("IDProgram = " & curProgID.ToString)(0)
                .ShowDialog()

            End With

        End If

        ' This is reached whether or not the copy was confirmed.
        Me.Close()

    End Sub


#End Region

End Class
