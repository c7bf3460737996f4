Partial Public Class frmTesting
    Inherits System.Windows.Forms.Form

#Region "Class variables"

    ' Contains the fields present in the job.
    ' They are the objJob property names eg BELONGATION_PERC
    ' Contains the SubHeaders for the fields present in the job.
    ' Contains the values present in the job.
    ' Contains the stat values present for the job.

    ' Number of data values to be displayed in each row.
    ' Number of rows of data to be displayed.
    ' The minimum number of rows that can be displayed.
    ' This can change in later software versions. 17/3/99
    ' Used to be able to detirmin the initial size of the form.
    ' Number of Stat rows to be displayed in each row.

#End Region
#Region "Grid Setup"
    ''' <summary>
    ''' Builds the column list, stat rows and row labels for the current job, then sizes both
    ''' scrollbars. When bDataGroupped is True there is one row per bobbin with min/avg/max columns.
    ''' When it is False there is one row per individual test with single value columns. Call it
    ''' again whenever the job's display flags or test counts change, because every array is rebuilt
    ''' from scratch.
    ''' </summary>
    Private Sub GridSetup(ByVal bDataGroupped As Boolean)

        'This procedure sets up the array and grid and gets it ready to
        'accept the relevant data. It also calculates the Scrollbar
        'positions and max values, and determines which fields/headings
        'need to be displayed on the grid To display the results.
        Dim iRow, iCol, iColVal, iReadingCount As Integer
        ' Indexed from 1, so at most 30 columns fit and index 0 stays empty. The grouped branch
        ' plus the common columns can add at most 22.
        Dim VisibleValueLabels(30) As String    'Contains up to 30 = labels eg "Min Tenac"

        ' Array to hold the variable field names.
        Dim FieldNames(30) As String   ' eg. BELONGATION_PERC_MIN
        ' These are the Stat row names like min, max etc
        Dim StatRows(10) As String   ' MIN MAX AVG
        ' Array to hold the Headers
        ' Min Tenac - Max Tenac
        Dim VisibleHeaderLabels(30) As String
        Dim VisibleSubHeaderLabels(30) As String ' Contains the sub labels in " " marks eg "% ", same for all headers.

        ' These counts are class fields and double as the next free index. They must start at zero
        ' each time the grid is set up again.
        iColumnsCount = 0
        iRowsCount = 0
        iStatRowsCount = 0

        objLog.AddItem("Now preparing grid for data")

        With objJob
            If bDataGroupped Then
                'Determine which values are required to be displayed
                'Can't think of a better way than just going through in order

                If .DISPLAY_BTENACITYRKMMIN Then
                    ' Each enabled flag appends one column at the next index. The order of these
                    ' blocks is the left-to-right column order. The label, sub-header, field name
                    ' and number format for a column must all be written at the same index.
                    iColumnsCount += 1
                    VisibleValueLabels(iColumnsCount) = "Min Tenac"
                    VisibleHeaderLabels(iColumnsCount) = "RKM"
                    FieldNames(iColumnsCount) = "BTENACITY_RKM_MIN"
                    ' "#0.00" always shows at least one integer digit and exactly two decimals.
                    ' Example: 0.456 shows as "0.46" and 5 shows as "5.00".
                    sPicture(iColumnsCount) = "#0.00"
                End If
                If .DISPLAY_BTENACITYRKMAVG Then
                    iColumnsCount += 1
                    VisibleValueLabels(iColumnsCount) = "Avg Tenac"
                    VisibleHeaderLabels(iColumnsCount) = "RKM"
                    FieldNames(iColumnsCount) = "BTENACITY_RKM"
                    sPicture(iColumnsCount) = "#0.00"
                End If
                If .DISPLAY_BTENACITYRKMMAX Then
                    iColumnsCount += 1
                    VisibleValueLabels(iColumnsCount) = "Max Tenac"
                    VisibleHeaderLabels(iColumnsCount) = "RKM"
                    FieldNames(iColumnsCount) = "BTENACITY_RKM_MAX"
                    sPicture(iColumnsCount) = "#0.00"
                End If
                If .DISPLAY_BTENACITYMIN Then
                    iColumnsCount += 1
                    VisibleValueLabels(iColumnsCount) = "Min Tenac"
                    VisibleHeaderLabels(iColumnsCount) = udmTDesc(objJob.MTENACITYUNIT)
                    FieldNames(iColumnsCount) = "BTENACITY_CNTEX_MIN"
                    sPicture(iColumnsCount) = "#0.00"
                End If
                If .DISPLAY_BTENACITYAVG Then
                    iColumnsCount += 1
                    VisibleValueLabels(iColumnsCount) = "Avg Tenac"
                    VisibleHeaderLabels(iColumnsCount) = udmTDesc(objJob.MTENACITYUNIT)
                    FieldNames(iColumnsCount) = "BTENACITY_CNTEX"
                    sPicture(iColumnsCount) = "#0.00"
                End If
                If .DISPLAY_BTENACITYMAX Then
                    iColumnsCount += 1
                    VisibleValueLabels(iColumnsCount) = "Max Tenac"
                    VisibleHeaderLabels(iColumnsCount) = udmTDesc(objJob.MTENACITYUNIT)
                    FieldNames(iColumnsCount) = "BTENACITY_CNTEX_MAX"
                    sPicture(iColumnsCount) = "#0.00"
                End If
                If .DISPLAY_BFORCEMIN Then
                    iColumnsCount += 1
                    VisibleValueLabels(iColumnsCount) = "Min Force"
                    VisibleHeaderLabels(iColumnsCount) = udmFDesc(objJob.MFORCEUNIT)
                    FieldNames(iColumnsCount) = "BFORCE_GF_MIN"
                    sPicture(iColumnsCount) = "#0.0"
                End If
                If .DISPLAY_BFORCEAVG Then
                    iColumnsCount += 1
                    VisibleValueLabels(iColumnsCount) = "Avg Force"
                    VisibleHeaderLabels(iColumnsCount) = udmFDesc(objJob.MFORCEUNIT)
                    FieldNames(iColumnsCount) = "BFORCE_GF"
                    sPicture(iColumnsCount) = "#0.0"
                End If
                If .DISPLAY_BFORCEMAX Then
                    iColumnsCount += 1
                    VisibleValueLabels(iColumnsCount) = "Max Force"
                    VisibleHeaderLabels(iColumnsCount) = udmFDesc(objJob.MFORCEUNIT)
                    FieldNames(iColumnsCount) = "BFORCE_GF_MAX"
                    sPicture(iColumnsCount) = "#0.0"
                End If
                If .DISPLAY_BELONGATIONMIN Then
                    iColumnsCount += 1
                    ' Unit 0 selects the percentage field with a "% " sub-header. Any other unit
                    ' selects the mm field and takes its sub-header from udmEDesc.
                    If objJob.MELONGATIONUNIT = 0 Then
                        VisibleValueLabels(iColumnsCount) = "Min Elong"
                        VisibleHeaderLabels(iColumnsCount) = "% "
                        FieldNames(iColumnsCount) = "BELONGATION_PERC_MIN"
                    Else
                        VisibleValueLabels(iColumnsCount) = "Min Elong"
                        VisibleHeaderLabels(iColumnsCount) = udmEDesc(objJob.MELONGATIONUNIT)
                        FieldNames(iColumnsCount) = "BELONGATION_MM_MIN"
                    End If
                    sPicture(iColumnsCount) = "#0.00"
                End If
                If .DISPLAY_BELONGATIONAVG Then
                    iColumnsCount += 1
                    If objJob.MELONGATIONUNIT = 0 Then
                        VisibleValueLabels(iColumnsCount) = "Avg Elong"
                        VisibleHeaderLabels(iColumnsCount) = "% "
                        FieldNames(iColumnsCount) = "BELONGATION_PERCENT"
                    Else
                        VisibleValueLabels(iColumnsCount) = "Avg Elong"
                        VisibleHeaderLabels(iColumnsCount) = udmEDesc(objJob.MELONGATIONUNIT)
                        FieldNames(iColumnsCount) = "BELONGATION_MM"
                    End If
                    sPicture(iColumnsCount) = "#0.00"
                End If
                If .DISPLAY_BELONGATIONMAX Then
                    iColumnsCount += 1
                    If objJob.MELONGATIONUNIT = 0 Then
                        VisibleValueLabels(iColumnsCount) = "Max Elong"
                        VisibleHeaderLabels(iColumnsCount) = "% "
                        FieldNames(iColumnsCount) = "BELONGATION_PERC_MAX"
                    Else
                        VisibleValueLabels(iColumnsCount) = "Max Elong"
                        VisibleHeaderLabels(iColumnsCount) = udmEDesc(objJob.MELONGATIONUNIT)
                        FieldNames(iColumnsCount) = "BELONGATION_MM_MAX"
                    End If
                    sPicture(iColumnsCount) = "#0.00"
                End If
                If .DISPLAY_BWORKDONEMIN Then
                    iColumnsCount += 1
                    VisibleValueLabels(iColumnsCount) = "Min WrkDn"
                    VisibleHeaderLabels(iColumnsCount) = "cN/cm"
                    FieldNames(iColumnsCount) = "BWORKDONE_CNCM_MIN"
                    sPicture(iColumnsCount) = "#0.0"
                End If
                If .DISPLAY_BWORKDONEAVG Then
                    iColumnsCount += 1
                    VisibleValueLabels(iColumnsCount) = "Avg WrkDn"
                    VisibleHeaderLabels(iColumnsCount) = "cN/cm"
                    FieldNames(iColumnsCount) = "BWORKDONE_CNCM"
                    sPicture(iColumnsCount) = "#0.0"
                End If
                If .DISPLAY_BWORKDONEMAX Then
                    iColumnsCount += 1
                    VisibleValueLabels(iColumnsCount) = "Max WrkDn"
                    VisibleHeaderLabels(iColumnsCount) = "cN/cm"
                    FieldNames(iColumnsCount) = "BWORKDONE_CNCM_MAX"
                    sPicture(iColumnsCount) = "#0.0"
                End If
                If .DISPLAY_BTIMEMIN Then
                    iColumnsCount += 1
                    VisibleValueLabels(iColumnsCount) = "Min Time"
                    VisibleHeaderLabels(iColumnsCount) = "s "
                    FieldNames(iColumnsCount) = "BTIME_MS_MIN"
                    sPicture(iColumnsCount) = "#0.000"
                End If
                If .DISPLAY_BTIMEAVG Then
                    iColumnsCount += 1
                    VisibleValueLabels(iColumnsCount) = "Avg Time"
                    VisibleHeaderLabels(iColumnsCount) = "s "
                    FieldNames(iColumnsCount) = "BTIME_MS"
                    sPicture(iColumnsCount) = "#0.000"
                End If
                If .DISPLAY_BTIMEMAX Then
                    iColumnsCount += 1
                    VisibleValueLabels(iColumnsCount) = "Max Time"
                    VisibleHeaderLabels(iColumnsCount) = "s "
                    FieldNames(iColumnsCount) = "BTIME_MS_MAX"
                    sPicture(iColumnsCount) = "#0.000"
                End If
            Else
                ' Data ungroupped
                If .DISPLAY_BTENACITYRKMAVG Then
                    iColumnsCount += 1
                    VisibleValueLabels(iColumnsCount) = "Tenacity"
                    VisibleHeaderLabels(iColumnsCount) = "RKM"
                    FieldNames(iColumnsCount) = "BTENACITY_RKM"
                    sPicture(iColumnsCount) = "#0.00"
                End If
                If .DISPLAY_BTENACITYAVG Then
                    iColumnsCount += 1
                    VisibleValueLabels(iColumnsCount) = "Tenacity"
                    VisibleHeaderLabels(iColumnsCount) = udmTDesc(objJob.MTENACITYUNIT)
                    FieldNames(iColumnsCount) = "BTENACITY_CNTEX"
                    sPicture(iColumnsCount) = "#0.00"
                End If
                If .DISPLAY_BFORCEAVG Then
                    iColumnsCount += 1
                    VisibleValueLabels(iColumnsCount) = "Force"
                    VisibleHeaderLabels(iColumnsCount) = udmFDesc(objJob.MFORCEUNIT)
                    FieldNames(iColumnsCount) = "BFORCE_GF"
                    sPicture(iColumnsCount) = "#0.0"
                End If
                If .DISPLAY_BELONGATIONAVG Then
                    iColumnsCount += 1
                    If objJob.MELONGATIONUNIT = 0 Then
                        VisibleValueLabels(iColumnsCount) = "Elong"
                        VisibleHeaderLabels(iColumnsCount) = "% "
                        FieldNames(iColumnsCount) = "BELONGATION_PERCENT"
                    Else
                        VisibleValueLabels(iColumnsCount) = "Elong"
                        VisibleHeaderLabels(iColumnsCount) = udmEDesc(objJob.MELONGATIONUNIT)
                        FieldNames(iColumnsCount) = "BELONGATION_MM"
                    End If
                    sPicture(iColumnsCount) = "#0.00"
                End If
                If .DISPLAY_BWORKDONEAVG Then
                    iColumnsCount += 1
                    VisibleValueLabels(iColumnsCount) = "Work Done"
                    ' Unlike the grouped "cN/cm" header, this sub-header is built from the job's
                    ' force and elongation units.
                    VisibleHeaderLabels(iColumnsCount) = udmFDesc(objJob.MFORCEUNIT) & "/" & udmEDesc(objJob.MELONGATIONUNIT)
                    FieldNames(iColumnsCount) = "BWORKDONE_CNCM"
                    sPicture(iColumnsCount) = "#0.0"
                End If
                If .DISPLAY_BTIMEAVG Then
                    iColumnsCount += 1
                    VisibleValueLabels(iColumnsCount) = "Time"
                    VisibleHeaderLabels(iColumnsCount) = "s "
                    FieldNames(iColumnsCount) = "BTIME_MS"
                    sPicture(iColumnsCount) = "#0.000"
                End If
            End If
            ' Common (both Grouped and Ungroupped) code
            If .DISPLAY_PARTIALWORKDONEFORCE Or .DISPLAY_PARTIALWORKDONEELONGATION Then
                ' Either partial work done flag produces this single column, and it always reads
                ' the force-based field.
                iColumnsCount += 1
                VisibleValueLabels(iColumnsCount) = "P.WrkDn"
                VisibleHeaderLabels(iColumnsCount) = "cN/cm"
                FieldNames(iColumnsCount) = "PARTIALWORKDONEFORCE_CNCM"
                sPicture(iColumnsCount) = "#0.0"
            End If
            ' Either secant modulus flag produces this single column, and it always reads the
            ' force-based field.
            If .DISPLAY_SECANTMODULUSFORCE Or .DISPLAY_SECANTMODULUSELONGATION Then
                iColumnsCount += 1
                VisibleValueLabels(iColumnsCount) = "Sec Mod"
                VisibleHeaderLabels(iColumnsCount) = "cN/Tex"
                FieldNames(iColumnsCount) = "SECANTMODULUSFORCE_CNTEX"
                sPicture(iColumnsCount) = "#0.00"
            End If
            If .DISPLAY_YOUNGMODULUS Then
                iColumnsCount += 1
                VisibleValueLabels(iColumnsCount) = "Young Mod"
                VisibleHeaderLabels(iColumnsCount) = "cN/Tex"
                FieldNames(iColumnsCount) = "YOUNGMODULUS_CNTEX"
                sPicture(iColumnsCount) = "#0.00"
            End If
            If .DISPLAY_INITIALMODULUS1 Then
                iColumnsCount += 1
                VisibleValueLabels(iColumnsCount) = "Init Mod1"
                VisibleHeaderLabels(iColumnsCount) = "cN/Tex"
                FieldNames(iColumnsCount) = "INITIALMODULUS1_CNTEX"
                sPicture(iColumnsCount) = "#0.00"
            End If
            If .DISPLAY_INITIALMODULUS2 Then
                iColumnsCount += 1
                VisibleValueLabels(iColumnsCount) = "Init Mod2"
                VisibleHeaderLabels(iColumnsCount) = "cN/Tex"
                FieldNames(iColumnsCount) = "INITIALMODULUS2_CNTEX"
                sPicture(iColumnsCount) = "#0.00"
            End If
            If .DISPLAY_ELONGATIONATFORCE Then
                iColumnsCount += 1
                If objJob.MELONGATIONUNIT = 0 Then
                    VisibleValueLabels(iColumnsCount) = "Elo/For"
                    VisibleHeaderLabels(iColumnsCount) = "% "
                    FieldNames(iColumnsCount) = "ELONGATIONATFORCE_PERCENT"
                Else
                    VisibleValueLabels(iColumnsCount) = "Elo/For"
                    VisibleHeaderLabels(iColumnsCount) = udmEDesc(objJob.MELONGATIONUNIT)
                    FieldNames(iColumnsCount) = "ELONGATIONATFORCE_MM"
                End If
                sPicture(iColumnsCount) = "#0.00"
            End If
            If .DISPLAY_FORCEATELONGATION Then
                iColumnsCount += 1
                VisibleValueLabels(iColumnsCount) = "For/Elo"
                VisibleHeaderLabels(iColumnsCount) = udmFDesc(objJob.MFORCEUNIT)
                FieldNames(iColumnsCount) = "FORCEATELONGATION_GF"
                sPicture(iColumnsCount) = "#0.0"
            End If

            ' Statistical block.
            '## This would change depending on choice of mean/average etc.
            iMinRow = 0
            ' Zero means the statistic is not shown. These row indexes are class fields, so they
            ' are reset here; otherwise a row number from an earlier job could survive.
            iAvgRow = 0
            iMaxRow = 0
            iCvRow = 0
            iQ95Row = 0
            iQ99Row = 0
            iStatRowsCount = 0
            ' Stat rows are numbered in this fixed order: MIN, AVG, MAX, CV%, Q95%, Q99%. Only the
            ' enabled ones get a number. Example: with only AVG and CV% enabled, iAvgRow = 1,
            ' iCvRow = 2 and the others stay 0.
            If .DISPLAY_STATISTICALBLOCKMIN Then
                iStatRowsCount += 1
                iMinRow = iStatRowsCount
                StatRows(iStatRowsCount) = "MIN"
            End If
            If .DISPLAY_STATISTICALBLOCKAVG Then
                iStatRowsCount += 1
                iAvgRow = iStatRowsCount
                StatRows(iStatRowsCount) = "AVG"
            End If
            If .DISPLAY_STATISTICALBLOCKMAX Then
                iStatRowsCount += 1
                iMaxRow = iStatRowsCount
                StatRows(iStatRowsCount) = "MAX"
            End If
            If .DISPLAY_STATISTICALBLOCKCV Then
                iStatRowsCount += 1
                iCvRow = iStatRowsCount
                StatRows(iStatRowsCount) = "CV%"
            End If
            If .DISPLAY_STATISTICALBLOCKQ95 Then
                iStatRowsCount += 1
                iQ95Row = iStatRowsCount
                StatRows(iStatRowsCount) = "Q95%"
            End If
            If .DISPLAY_STATISTICALBLOCKQ99 Then
                iStatRowsCount += 1
                iQ99Row = iStatRowsCount
                StatRows(iStatRowsCount) = "Q99%"
            End If

        End With

        'Size the array according to how many lines and columns are needed
        If bDataGroupped Then
            ' Grouped data has one row per bobbin.
            iRowsCount = objJob.TESTNUM
        Else
            ' Ungrouped data has one row per reading. Example: 10 bobbins with 5 tests each gives
            ' 50 rows.
            iRowsCount = objJob.TESTNUM * objJob.TESTWITHIN
        End If
        ' ReDim without Preserve discards the previous job's contents. Index 0 of each array is
        ' kept for row labels and headers; columns use 1 to iColumnsCount.
        ReDim GridFields(iColumnsCount)
        ReDim GridHeaders(iColumnsCount)
        ReDim GridSubHeaders(iColumnsCount)
        ReDim GridValues(iRowsCount, iColumnsCount)
        ReDim StatValues(iStatRowsCount, iColumnsCount)
        ' Put the predefined stat row labels in the array.
        For iRow = 1 To iStatRowsCount
            ' Column 0 of each stat row holds its label; the computed statistics go in columns 1
            ' onward.
            StatValues(iRow, 0) = StatRows(iRow)
        Next iRow

        DrawEmptyGrid(iColumnsCount, iStatRowsCount)

        If bDataGroupped Then
            ' Now determine the number of rows required.
            ' As grouped data sets have the same number of tests in each, 
            ' just detirmin the number of bobbins that have been tested.
            ' Note that the first test is the Bobbin number.
            GridHeaders(0) = "Bobbin #"
            For iRow = 1 To iRowsCount
                ' Column 0 holds the bobbin number, counting from 1.
                GridValues(iRow, 0) = iRow.ToString
            Next iRow
        Else
            ' Ungroupped data
            GridHeaders(0) = "Test #"
            iReadingCount = 1
            For iRow = 1 To objJob.TESTNUM
                For iCol = 1 To objJob.TESTWITHIN
                    ' Labels are "bobbin/test". Example: with TESTWITHIN = 3, rows 1 to 6 read
                    ' 1/1, 1/2, 1/3, 2/1, 2/2, 2/3. iReadingCount ends at TESTNUM * TESTWITHIN +
                    ' 1, which matches the row bound set above.
                    GridValues(iReadingCount, 0) = iRow.ToString & "/" & iCol.ToString
                    iReadingCount += 1
                Next iCol
            Next iRow
        End If


        For iColVal = 1 To iColumnsCount
            ' This assigns the full fieldnames to the list so they 
            ' can be used to pick the correct values when printing.
            GridFields(iColVal) = FieldNames(iColVal)
            ' Copy the Gridline header to the array.
            GridHeaders(iColVal) = VisibleValueLabels(iColVal)
            ' Copy the Gridline subheader to the array.
            GridSubHeaders(iColVal) = VisibleHeaderLabels(iColVal)
        Next iColVal
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Set up the Scrollbars
        VScrollBar1.Top = pcTestData.Top + HeaderHeight
        ' Places the bar just to the right of nine cell widths plus a fixed margin. Example: with
        ' CellWidth = 60 it sits 60 * 9 + 50 = 590 pixels right of the grid's left edge.
        VScrollBar1.Left = pcTestData.Left + CellWidth * 9 + 48 + 2
        VScrollBar1.Height = iRowsMin * CELLHEIGHT
        VScrollBar1.Minimum = 1
        ' The thumb position is the first data row shown in the viewport. Example: with 40 rows
        ' and iRowsMin of 20, Maximum is 40 - 20 + 1 = 21. If there are fewer than iRowsMin - 1
        ' rows, the result is zero or negative, so iRowsCount is used instead; the bar stays
        ' hidden in that case anyway.
        Dim VSMax As Integer = iRowsCount - iRowsMin + 1
        If VSMax <= 0 Then VSMax = iRowsCount
        VScrollBar1.Maximum = VSMax
        VScrollBar1.Value = 1
        ' The bar only shows when there are more rows than the grid displays at once.
        VScrollBar1.Visible = iRowsCount > iRowsMin
        ' Shows the part of the horizontal scrollbar that can be viewed.
        HScrollBar1.Left = pcTestData.Left + CellWidth + 6
        HScrollBar1.Width = CellWidth * 8 + 42
        HScrollBar1.Minimum = 1
        ' This determins how many squares it scrolls at a time.
        HScrollBar1.LargeChange = 1
        ' 7 fields fit into the viewport.
        ' So if 32 fields are present there are 25 not visible.
        If iColumnsCount > 8 Then
            ' Example: 12 columns give a Maximum of 12 - 7 = 5, so the thumb can start the view at
            ' columns 1 to 5.
            HScrollBar1.Maximum = iColumnsCount - 7
        Else
            HScrollBar1.Maximum = 1
        End If
        ' This sets it to view the first 7 fields.
        HScrollBar1.Value = 1
        ' The bar only shows when there are more than 8 value columns, which matches the
        ' columns count from which Maximum is given a range.
        HScrollBar1.Visible = (iColumnsCount > 8)
        MyPicGraph.Image = Bmp
    End Sub
#End Region
End Class
