' Fills the form's three selection grids from a job's settings and reacts to changes of the
' measure-type combo box. CaricaListe first loads objDisplayResults and objPrintResults with
' numbered entries, each built from a caption returned by ObjGlobalization.GetMessage and a flag
' read from objData. It then reads the entries back one index at a time through GetItem and
' DisplayResItem and adds rows to dgReports, dgPrintNum and dgPrintGraph. Each grid row carries an
' image, a caption, the entry's index and a state code. The measure-type handlers let only the
' arrow keys move the combo box and, once bRunning is set, call objProgram.ClassInit and then the
' setter for the chosen type before refreshing the fields.
Partial Public Class frmNewJob
    Inherits System.Windows.Forms.Form

#Region "Private members"
#End Region

    ''' <summary>
    ''' objData is declared As Object, so every DISPLAY_, PRTN_ and PRTG_ member is bound late at
    ''' run time, and a missing member raises an error there rather than at compile time. The entry
    ''' numbers given to AddItem must match the loop bounds below: 1 to 39 for results, and 1 to 14
    ''' and 15 to 24 for printing. Adding or renumbering entries therefore means changing those
    ''' bounds too.
    ''' </summary>
    Private Sub CaricaListe(ByVal objData As Object)

        'Fill objDisplayResults Class - take care of order and columns
        With objDisplayResults

            .Initialize()
            ' Entry 1 takes its value from DISPLAY_SHOWGROUPPEDBYBOBIN. The same flag is passed as
            ' the last argument of every min and max entry from 3 to 20, while the avg entries
            ' pass True there.
            .AddItem(ObjGlobalization.GetMessage("A001"), 1, False, objData.DISPLAY_SHOWGROUPPEDBYBOBIN, True)
            'line
            .AddItem("-", 2, True, False, True)

            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ' -"Breaking tenacity RKM min"
            .AddItem(ObjGlobalization.GetMessage("A003"), 3, False, objData.DISPLAY_BTENACITYRKMMIN, objData.DISPLAY_SHOWGROUPPEDBYBOBIN)
            ' -"Breaking tenacity RKM avg"
            .AddItem(ObjGlobalization.GetMessage("A004"), 4, False, objData.DISPLAY_BTENACITYRKMAVG, True)
            ' -"Breaking tenacity RKM max"
            .AddItem(ObjGlobalization.GetMessage("A005"), 5, False, objData.DISPLAY_BTENACITYRKMMAX, objData.DISPLAY_SHOWGROUPPEDBYBOBIN)

            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ' -"Breaking tenacity min"
            .AddItem(ObjGlobalization.GetMessage("A006"), 6, False, objData.DISPLAY_BTENACITYMIN, objData.DISPLAY_SHOWGROUPPEDBYBOBIN)
            ' -"Breaking tenacity avg"
            .AddItem(ObjGlobalization.GetMessage("A007"), 7, False, objData.DISPLAY_BTENACITYAVG, True)
            ' -"Breaking tenacity max"
            .AddItem(ObjGlobalization.GetMessage("A008"), 8, False, objData.DISPLAY_BTENACITYMAX, objData.DISPLAY_SHOWGROUPPEDBYBOBIN)

            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ' -"Breaking force min"
            .AddItem(ObjGlobalization.GetMessage("A009"), 9, False, objData.DISPLAY_BFORCEMIN, objData.DISPLAY_SHOWGROUPPEDBYBOBIN)
            ' -"Breaking force avg"
            .AddItem(ObjGlobalization.GetMessage("A010"), 10, False, objData.DISPLAY_BFORCEAVG, True)
            ' -"Breaking force max"
            .AddItem(ObjGlobalization.GetMessage("A011"), 11, False, objData.DISPLAY_BFORCEMAX, objData.DISPLAY_SHOWGROUPPEDBYBOBIN)

            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ' -"Breaking elongation min"
            .AddItem(ObjGlobalization.GetMessage("A012"), 12, False, objData.DISPLAY_BELONGATIONMIN, objData.DISPLAY_SHOWGROUPPEDBYBOBIN)
            ' -"Breaking elongation avg"
            .AddItem(ObjGlobalization.GetMessage("A013"), 13, False, objData.DISPLAY_BELONGATIONAVG, True)
            ' -"Breaking elongation max"
            .AddItem(ObjGlobalization.GetMessage("A014"), 14, False, objData.DISPLAY_BELONGATIONMAX, objData.DISPLAY_SHOWGROUPPEDBYBOBIN)

            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ' -"Breaking Work Done min"
            .AddItem(ObjGlobalization.GetMessage("A015"), 15, False, objData.DISPLAY_BWORKDONEMIN, objData.DISPLAY_SHOWGROUPPEDBYBOBIN)
            ' -"Breaking Work Done avg"
            .AddItem(ObjGlobalization.GetMessage("A016"), 16, False, objData.DISPLAY_BWORKDONEAVG, True)
            ' -"Breaking Work Done max"
            .AddItem(ObjGlobalization.GetMessage("A017"), 17, False, objData.DISPLAY_BWORKDONEMAX, objData.DISPLAY_SHOWGROUPPEDBYBOBIN)

            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ' -"Time To Break min"
            .AddItem(ObjGlobalization.GetMessage("A018"), 18, False, objData.DISPLAY_BTIMEMIN, objData.DISPLAY_SHOWGROUPPEDBYBOBIN)
            ' -"Time To Break avg"
            .AddItem(ObjGlobalization.GetMessage("A019"), 19, False, objData.DISPLAY_BTIMEAVG, True)
            ' -"Time To Break max"
            .AddItem(ObjGlobalization.GetMessage("A020"), 20, False, objData.DISPLAY_BTIMEMAX, objData.DISPLAY_SHOWGROUPPEDBYBOBIN)

            'Line
            .AddItem("-", 21, True, False, True)

            'Statistics
            '-min
            .AddItem(ObjGlobalization.GetMessage("A022"), 22, False, objData.DISPLAY_STATISTICALBLOCKMIN, True)
            '-avg
            .AddItem(ObjGlobalization.GetMessage("A023"), 23, False, objData.DISPLAY_STATISTICALBLOCKAVG, True)
            '-max
            .AddItem(ObjGlobalization.GetMessage("A024"), 24, False, objData.DISPLAY_STATISTICALBLOCKMAX, True)
            '-CV
            .AddItem(ObjGlobalization.GetMessage("A025"), 25, False, objData.DISPLAY_STATISTICALBLOCKCV, True)
            '-Q95
            .AddItem(ObjGlobalization.GetMessage("A026"), 26, False, objData.DISPLAY_STATISTICALBLOCKQ95, True)
            '-Q99
            .AddItem(ObjGlobalization.GetMessage("A027"), 27, False, objData.DISPLAY_STATISTICALBLOCKQ99, True)

            'Line
            .AddItem("-", 28, True, False, True)

            '-Limit Force
            .AddItem(ObjGlobalization.GetMessage("A029"), 29, False, objData.DISPLAY_LIMITVALUESFORCE, True)
            '-Limit Elong%
            .AddItem(ObjGlobalization.GetMessage("A030"), 30, False, objData.DISPLAY_LIMITVALUESELONGATION, True)
            '-PWD Force
            .AddItem(ObjGlobalization.GetMessage("A031"), 31, False, objData.DISPLAY_PARTIALWORKDONEFORCE, True)
            '-PWD Elong%
            .AddItem(ObjGlobalization.GetMessage("A032"), 32, False, objData.DISPLAY_PARTIALWORKDONEELONGATION, True)
            '-Secant Modulus Force
            .AddItem(ObjGlobalization.GetMessage("A033"), 33, False, objData.DISPLAY_SECANTMODULUSFORCE, True)
            '-Secant Modulus Elong%
            .AddItem(ObjGlobalization.GetMessage("A034"), 34, False, objData.DISPLAY_SECANTMODULUSELONGATION, True)
            '-Young Modulus
            .AddItem(ObjGlobalization.GetMessage("A035"), 35, False, objData.DISPLAY_YOUNGMODULUS, True)
            '-Initial Modulus n°1
            .AddItem(ObjGlobalization.GetMessage("A036"), 36, False, objData.DISPLAY_INITIALMODULUS1, True)
            '-Initial Modulus n°2
            .AddItem(ObjGlobalization.GetMessage("A037"), 37, False, objData.DISPLAY_INITIALMODULUS2, True)

            'Other
            '-Elongation@Force
            .AddItem(ObjGlobalization.GetMessage("A038"), 38, False, objData.DISPLAY_ELONGATIONATFORCE, True)
            '-Force@Elongation
            .AddItem(ObjGlobalization.GetMessage("A039"), 39, False, objData.DISPLAY_FORCEATELONGATION, True)

        End With

        ' One four-slot buffer (New Object(3) holds indexes 0 to 3) is reused for every row of all
        ' three grids: slot 0 holds the image, 1 the caption, 2 the entry index and 3 the state
        ' code (0 unchecked, 1 checked, 2 separator). Each branch below writes all four slots, so
        ' no value carries over from the previous row.
        Dim DgRowValues As Object() = New Object(3) {}

        Dim i As Integer

        ' Clearing first means a repeated call rebuilds the grid instead of adding a second copy
        ' of every row.
        dgReports.Rows.Clear()

        For i = 1 To 39

            ' GetItem(i) selects entry i, and the lines that follow read it through
            ' DisplayResItem, so they must come after this call.
            objDisplayResults.GetItem(i)

            ' Entries whose ItemEnabled is False get no row in dgReports. This test appears only
            ' in this loop; the two print loops add every entry.
            If objDisplayResults.DisplayResItem.ItemEnabled = True Then

                ' ItemType True marks the "-" separator entries (2, 21 and 28 here), which are
                ' drawn as a blank image next to a row of equal signs, with state code 2.
                If objDisplayResults.DisplayResItem.ItemType = True Then 'Line
                    DgRowValues(0) = My.Resources.Resource1.Empty
                    DgRowValues(1) = "= = = = = = = = = = = = ="
                    DgRowValues(3) = 2
                Else
                    ' Any nonzero ItemValue counts as checked. A value of 0 gives the Unchecked
                    ' image and code 0, while a value of 1 gives the Checked image and code 1.
                    If objDisplayResults.DisplayResItem.ItemValue = 0 Then
                        DgRowValues(0) = My.Resources.Resource1.Unchecked
                        DgRowValues(3) = 0
                    Else
                        DgRowValues(0) = My.Resources.Resource1.Checked
                        DgRowValues(3) = 1
                    End If
                    DgRowValues(1) = objDisplayResults.DisplayResItem.ItemDesc
                End If

                ' The entry index is stored in every row, separators included, so a row keeps its
                ' entry number even when earlier entries were skipped. For example, with entries 1
                ' and 2 shown and entry 3 skipped, entry 4 sits in grid row 2 (0-based) but still
                ' holds 4.
                DgRowValues(2) = objDisplayResults.DisplayResItem.ItemIndex

                ' Rows.Add copies the array's values into the new row's cells, which is why the
                ' same buffer can be refilled for the next row.
                dgReports.Rows.Add(DgRowValues)

            End If
        Next

        ' Removes the highlight the grid puts on its current cell after filling, so no entry looks
        ' selected. This line needs the grid to have a current cell, that is, at least one row.
        dgReports.CurrentCell.Selected = False

        'Fill objPrintResults Class - take care of order and columns
        With objPrintResults

            .Initialize()

            ' Entries 1 and 2 choose grouped and single printing, and entry 3 is a separator.
            ' Entries 4 to 14 take PRTN_ flags and entries 15 to 24 take PRTG_ flags, which is
            ' where the two loops below split the list.
            .AddItem(ObjGlobalization.GetMessage("B001"), 1, False, objData.PRTN_PRINTGROUPPEDBYBOBIN, True)
            .AddItem(ObjGlobalization.GetMessage("B002"), 2, False, objData.PRTN_PRINTSINGLE, True)
            'line
            .AddItem("-", 3, True, False, True)

            'Braking tenacity RKM total
            .AddItem(ObjGlobalization.GetMessage("B004"), 4, False, objData.PRTN_BTENACITYRKM, True)

            'Braking tenacity total
            .AddItem(ObjGlobalization.GetMessage("B005"), 5, False, objData.PRTN_BTENACITY, True)

            'Braking force
            .AddItem(ObjGlobalization.GetMessage("B006"), 6, False, objData.PRTN_BFORCE, True)

            'Breaking Elongation total
            .AddItem(ObjGlobalization.GetMessage("B007"), 7, False, objData.PRTN_BELONGATION, True)

            'Breaking work done total
            .AddItem(ObjGlobalization.GetMessage("B008"), 8, False, objData.PRTN_BWORKDONE, True)

            'Partial work done total
            .AddItem(ObjGlobalization.GetMessage("B009"), 9, False, objData.PRTN_BPARTIALWORKDONE, True)

            'Secant modulus total
            .AddItem(ObjGlobalization.GetMessage("B010"), 10, False, objData.PRTN_SECANTMODULUS, True)

            'Initial modulus n°1 total
            .AddItem(ObjGlobalization.GetMessage("B011"), 11, False, objData.PRTN_INITIALMODULUS1, True)

            'Initial modulus n°2 total
            .AddItem(ObjGlobalization.GetMessage("B012"), 12, False, objData.PRTN_INITIALMODULUS2, True)

            'Elongation@Force
            .AddItem(ObjGlobalization.GetMessage("B013"), 13, False, objData.PRTN_ELONGATIONATFORCE, True)

            'Force@Elongation
            .AddItem(ObjGlobalization.GetMessage("B014"), 14, False, objData.PRTN_FORCEATELONGATION, True)

            'Grafico Forza/Elongazione all tests
            .AddItem(ObjGlobalization.GetMessage("B015"), 15, False, objData.PRTG_FEALLTESTS, True)

            'Grafico Forza/Elongazione Media
            .AddItem(ObjGlobalization.GetMessage("B016"), 16, False, objData.PRTG_FEALLTESTSAVG, True)

            'Grafico Forza/Elongazione classificato 
            .AddItem(ObjGlobalization.GetMessage("B017"), 17, False, objData.PRTG_FEEACHBOBIN, True)

            'Grafico Forza/Elongazione classificato Avg
            .AddItem(ObjGlobalization.GetMessage("B018"), 18, False, objData.PRTG_FEEACHBOBINAVG, True)

            'Grafico Forza/Elongazione spot all tests
            .AddItem(ObjGlobalization.GetMessage("B019"), 19, False, objData.PRTG_FESPOTALLTESTS, True)

            'Grafico Forza/Elongazione spot classificato 
            .AddItem(ObjGlobalization.GetMessage("B020"), 20, False, objData.PRTG_FESPOTEACHBOBIN, True)

            'Grafico Tensione/Strain all tests
            .AddItem(ObjGlobalization.GetMessage("B021"), 21, False, objData.PRTG_STROKEALLTESTS, True)

            'Grafico Tensione/Strain classificato 
            .AddItem(ObjGlobalization.GetMessage("B022"), 22, False, objData.PRTG_STROKEEACHBOBIN, True)

            'Grafico Istogramma all tests
            .AddItem(ObjGlobalization.GetMessage("B023"), 23, False, objData.PRTG_HISTOGRAMALLTESTS, True)

            'Grafico Istogramma classificato 
            .AddItem(ObjGlobalization.GetMessage("B024"), 24, False, objData.PRTG_HISTOGRAMEACHBOBIN, True)

        End With


        dgPrintNum.Rows.Clear()

        Dim k As Integer
        ' Entries 1 to 14 fill dgPrintNum with no ItemEnabled test, so each of them gets a row,
        ' separator entry 3 included.
        For k = 1 To 14

            objPrintResults.GetItem(k)

            ' Separator rows here follow the same layout as in dgReports: a blank image, equal
            ' signs and state code 2.
            If objPrintResults.DisplayResItem.ItemType = True Then  'Line
                DgRowValues(0) = My.Resources.Resource1.Empty
                DgRowValues(1) = "= = = = = = = = = = = = ="
                DgRowValues(3) = 2
            Else
                If objPrintResults.DisplayResItem.ItemValue = 0 Then
                    DgRowValues(0) = My.Resources.Resource1.Unchecked
                    DgRowValues(3) = 0
                Else
                    DgRowValues(0) = My.Resources.Resource1.Checked
                    DgRowValues(3) = 1
                End If
                DgRowValues(1) = objPrintResults.DisplayResItem.ItemDesc
            End If

            ' As in dgReports, slot 2 holds the entry index, so a row can be tied back to its
            ' print entry.
            DgRowValues(2) = objPrintResults.DisplayResItem.ItemIndex

            dgPrintNum.Rows.Add(DgRowValues)
        Next k

        ' Removes the default current-cell highlight after filling, as was done for dgReports.
        dgPrintNum.CurrentCell.Selected = False


        dgPrintGraph.Rows.Clear()
        ' Entries 15 to 24 go to dgPrintGraph. This loop does not test ItemType, so each of these
        ' entries is shown as a check row, never as a separator.
        For k = 15 To 24

            objPrintResults.GetItem(k)

            If objPrintResults.DisplayResItem.ItemValue = 0 Then
                DgRowValues(0) = My.Resources.Resource1.Unchecked
                DgRowValues(3) = 0
            Else
                DgRowValues(0) = My.Resources.Resource1.Checked
                DgRowValues(3) = 1
            End If

            DgRowValues(1) = objPrintResults.DisplayResItem.ItemDesc

            DgRowValues(2) = objPrintResults.DisplayResItem.ItemIndex

            dgPrintGraph.Rows.Add(DgRowValues)
        Next

        ' Removes the default current-cell highlight on the graph grid as well.
        dgPrintGraph.CurrentCell.Selected = False

    End Sub

    ''' <summary>
    ''' Lets only Down and Up through and suppresses every other key. The user therefore cannot type
    ''' text into the combo box and can only step through its items.
    ''' </summary>
    Private Sub cmbMeasureType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbMeasureType.KeyDown
        If e.KeyCode <> Keys.Down And e.KeyCode <> Keys.Up Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub cmbMeasureType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMeasureType.SelectedIndexChanged

        ' While bRunning is False, a change of index leaves objProgram and the fields untouched.
        If bRunning = False Then Exit Sub

        ' ClassInit is called before the type-specific setter on every change. An index outside 0
        ' to 2, such as -1 when nothing is selected, gets only ClassInit.
        objProgram.ClassInit()

        ' The combo box's item order must match these cases: index 0 maps to Set_YARN, 1 to
        ' Set_LEA and 2 to Set_FABRIC.
        Select Case cmbMeasureType.SelectedIndex
            Case 0
                'Yarn 
                objProgram.Set_YARN()
            Case 1
                'Lea
                objProgram.Set_LEA()
            Case 2
                'Fabric
                objProgram.Set_FABRIC()
        End Select

        ' ShowFields runs last, so it sees objProgram after ClassInit and the type setter have
        ' run.
        ShowFields()

    End Sub

End Class
