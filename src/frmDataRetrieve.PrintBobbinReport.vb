' Prints the bobbin/test report one page per call of the form's PrintDocument PrintPage event.
' Each page gets a localized job header, a three-row black column heading, a 24-row data grid
' filled from dDataArray, and a six-row statistics block that ConteggiInVerticale computes into
' dTotArray. Paging state lives in the form-level MyPageNumber, which the handler increments on
' entry and resets to 0 after the last page, so it must be 0 when printing starts. iNeededPages,
' iNeededPagesPerParam, iParamName, iParamUdm and dDataArray must be filled before printing,
' because every page reads them.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Drawing.Printing

Partial Public Class frmDataRetrieve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' In this file the constant is used only as the height of the logo image; the grid itself
    ''' draws 24 data rows per page.
    ''' </summary>
    Private Const iRowPerPage As Integer = 40 'max rows per page

    ''' <summary>
    ''' Uses fixed coordinates in the Graphics page units. The table spans x = 30 to 1118, which is
    ''' sixteen 68-wide slots; the first three columns override the slot positions with their own X
    ''' values. Fonts and StringFormats are created on every call and disposed at the end.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim g As Graphics = e.Graphics
        Dim fnt As System.Drawing.Font
        Dim fnt1 As System.Drawing.Font
        Dim fnt2 As System.Drawing.Font

        Dim sTmp As String
        Dim sTmp1 As String

        Dim X As Integer = 0, Y As Integer = 0, p As Integer, i As Integer
        Dim Cnt As Integer

        Dim formatRight As StringFormat = New StringFormat()
        formatRight.Alignment = StringAlignment.Far

        Dim formatCenter As StringFormat = New StringFormat()
        formatCenter.Alignment = StringAlignment.Center


        fnt2 = New Font("Arial", 9, FontStyle.Regular)
        fnt = New Font("Arial", 9, FontStyle.Bold)
        fnt1 = New Font("Arial", 7, FontStyle.Bold)

        'Print TomLogo and Program Name
        g.DrawImage(My.Resources.TomLogo, 30, 20, 100, iRowPerPage)
        g.DrawString("TensoTester v1.0.0 - www.vendor.example", fnt, Brushes.Black, 132, 19)
        ' Incremented before anything page-specific is drawn, so the first call prints page 1 and
        ' reads data rows 1 to 24.
        MyPageNumber += 1
        'Print Header
        'ROW1
        'SampleID - Printing Date and Hour - Operator - Pages
        sTmp = ObjGlobalization.GetMessage("RPSampleID", "").ToString & ": "
        ' The header line is built in the order sample ID, date as day/month/year, time, operator,
        ' then "Pag. current/total" from MyPageNumber and iNeededPages.
        sTmp = sTmp & objJob.IDJOB.ToString & "  "
        sTmp = sTmp & Format(Now(), "dd/MM/yyyy") & " "
        ' "HH" gives the 24-hour clock.
        sTmp = sTmp & Format(Now(), "HH:mm") & " "
        sTmp = sTmp & ObjGlobalization.GetMessage("RPOperator", "").ToString & ": "
        sTmp = sTmp & objJob.IDOPERATOR & "  " & "Pag. " & MyPageNumber.ToString & "/" & iNeededPages.ToString
        ' With formatRight the X value is the right end of the text, so the line finishes 50 units
        ' before the page's right edge whatever its length.
        g.DrawString(sTmp, fnt, Brushes.Black, e.PageBounds.Width - 50, 19, formatRight)
        g.DrawString(objJob.CUSTOMERNAME, fnt, Brushes.Black, e.PageBounds.Width - 50, 36, formatRight)
        'ROW2
        'Article  :
        sTmp = ObjGlobalization.GetMessage("RPArticle", "").ToString & ": "
        g.DrawString(sTmp, fnt, Brushes.Black, 30, 70)
        'NRun:
        sTmp = ObjGlobalization.GetMessage("RPNSamples", "").ToString & ": "
        g.DrawString(sTmp, fnt, Brushes.Black, 550, 70, formatRight)
        'Material
        sTmp = ObjGlobalization.GetMessage("RPMAterial", "").ToString & ": "
        g.DrawString(sTmp, fnt, Brushes.Black, 760, 70, formatRight)
        'MType
        sTmp = ObjGlobalization.GetMessage("RPMAterialType", "").ToString & ": "
        g.DrawString(sTmp, fnt, Brushes.Black, 970, 70, formatRight)
        'ROW3
        'Nominal Count
        sTmp = ObjGlobalization.GetMessage("RPNominalCount", "").ToString & ": "
        g.DrawString(sTmp, fnt, Brushes.Black, 135, 85, formatRight)
        'Speed:
        sTmp = ObjGlobalization.GetMessage("RPSpeed", "").ToString & ": "
        g.DrawString(sTmp, fnt, Brushes.Black, 340, 85, formatRight)
        'Initial Length
        sTmp = ObjGlobalization.GetMessage("RPInitialLength", "").ToString & ": "
        g.DrawString(sTmp, fnt, Brushes.Black, 550, 85, formatRight)
        'Pretension
        sTmp = ObjGlobalization.GetMessage("RPPreTension", "").ToString & ": "
        g.DrawString(sTmp, fnt, Brushes.Black, 760, 85, formatRight)
        g.DrawString("Pc1:", fnt, Brushes.Black, 970, 85, formatRight)

        'ROW4
        'Force limit
        sTmp = ObjGlobalization.GetMessage("RPForceLimit", "").ToString & ": "
        g.DrawString(sTmp, fnt, Brushes.Black, 135, 100, formatRight)
        'Elong. Limits  :
        sTmp = ObjGlobalization.GetMessage("RPElongLimit", "").ToString & ": "
        g.DrawString(sTmp, fnt, Brushes.Black, 340, 100, formatRight)
        'Customer
        sTmp = ObjGlobalization.GetMessage("RPCustomer", "").ToString & ": "
        g.DrawString(sTmp, fnt, Brushes.Black, 550, 100, formatRight)
        'ROW5
        'Comments
        sTmp = ObjGlobalization.GetMessage("RPComments", "").ToString & ": "
        g.DrawString(sTmp, fnt, Brushes.Black, 135, 115, formatRight)


        'print Values in the header section
        g.DrawString(objJob.ARTICLE, fnt2, Brushes.Black, 85, 70)
        ' Produces text such as "5 each 10 tests", from TESTNUM and TESTWITHIN joined by the
        ' localized words.
        sTmp = objJob.TESTNUM.ToString
        sTmp += " " & ObjGlobalization.GetMessage("RPeach", "").ToString & " "
        sTmp += objJob.TESTWITHIN.ToString
        sTmp += " " & ObjGlobalization.GetMessage("RPtests", "").ToString & " "
        g.DrawString(sTmp, fnt2, Brushes.Black, 555, 70)

        g.DrawString(objJob.MATERIAL, fnt2, Brushes.Black, 765, 70)
        g.DrawString(objJob.MATERIALTYPE, fnt2, Brushes.Black, 975, 70)

        ' The elongation unit label with any "% " removed serves as the length unit for speed
        ' (unit/min), initial length and the elongation limits.
        sTmp1 = udmEDesc(objJob.MELONGATIONUNIT)
        sTmp1 = sTmp1.Replace("% ", "")

        g.DrawString(objJob.NOMINALCOUNT.ToString & "/" & objJob.TWISTS.ToString & " " & udmTitDesc(objJob.MCOUNTUNIT), fnt2, Brushes.Black, 140, 85)
        g.DrawString(objJob.TESTSPEED.ToString & " " & sTmp1 & "/min", fnt2, Brushes.Black, 345, 85)
        g.DrawString(objJob.INITIALLENGTH.ToString & " " & sTmp1, fnt2, Brushes.Black, 555, 85)
        g.DrawString(objJob.PRETENSION.ToString & " " & udmPDesc(0), fnt2, Brushes.Black, 765, 85)
        ' Limits are printed only when at least one bound is non-empty, in the form "min < unit <
        ' max"; an empty bound leaves a blank on its side.
        If objJob.FORCELIMITMIN <> "" Or objJob.FORCELIMITMAX <> "" Then g.DrawString(objJob.FORCELIMITMIN.ToString & " < " & udmFDesc(objJob.MFORCEUNIT) & " < " & objJob.FORCELIMITMAX.ToString, fnt2, Brushes.Black, 140, 100)
        If objJob.ELONGATIONLIMITMIN <> "" Or objJob.ELONGATIONLIMITMAX <> "" Then g.DrawString(objJob.ELONGATIONLIMITMIN.ToString & " < " & sTmp1 & " < " & objJob.ELONGATIONLIMITMAX.ToString, fnt2, Brushes.Black, 345, 100)
        g.DrawString(objJob.CUSTOMERNAME, fnt2, Brushes.Black, 555, 100)
        g.DrawString(objJob.COMMENTS1, fnt2, Brushes.Black, 140, 115)
        g.DrawString(objJob.COMMENTS2, fnt2, Brushes.Black, 140, 130)

        ' p is the heading row (Y = 160, 175, 190) and i the column (1 to 16). Each cell is filled
        ' black first, then its text is drawn in white, centered on X plus about half the cell
        ' width (24, 59, 19 or 34).
        For p = 1 To 3
            Y = 160 + (p - 1) * 15
            For i = 1 To 16
                Select Case i
                    Case 1
                        X = 30
                        g.FillRectangle(Brushes.Black, X, Y, 48, 15)
                    Case 2
                        X = 78
                        g.FillRectangle(Brushes.Black, X, Y, 128, 15)
                    Case 3
                        X = 196
                        g.FillRectangle(Brushes.Black, X, Y, 48, 15)
                    Case Else
                        ' Column 4 starts at 30 + 3*68 = 234 and column 16 at 1050, so the last
                        ' cell ends at 1118, where the grid's right border is drawn.
                        X = 30 + (i - 1) * 68
                        g.FillRectangle(Brushes.Black, X, Y, 68, 15)
                End Select

                Select Case p
                    Case 1
                        Select Case i
                            Case 1
                                If objJob.DISPLAY_SHOWGROUPPEDBYBOBIN Then
                                    sTmp = ObjGlobalization.GetMessage("RPBobbin", "").ToString
                                    g.DrawString(sTmp, fnt1, Brushes.White, X + 24, Y, formatCenter)
                                Else
                                    sTmp = ObjGlobalization.GetMessage("RPTest", "").ToString
                                    g.DrawString(sTmp, fnt1, Brushes.White, X + 24, Y, formatCenter)
                                End If
                            Case 2
                                sTmp = ObjGlobalization.GetMessage("RPMachine", "").ToString
                                g.DrawString(sTmp, fnt1, Brushes.White, X + 59, Y, formatCenter)
                            Case 3
                                g.DrawString("Out", fnt1, Brushes.White, X + 19, Y, formatCenter)
                            Case 4
                                sTmp = ObjGlobalization.GetMessage("RPTime", "").ToString
                                g.DrawString(sTmp, fnt1, Brushes.White, X + 34, Y, formatCenter)
                            Case 5 To 10
                                ' Each parameter gets iNeededPagesPerParam pages, and each page
                                ' shows two parameters. Example: with iNeededPagesPerParam = 3,
                                ' pages 1 to 3 give Cnt = 1 and 2, while page 4 gives (3 \ 3)*2 +
                                ' 1 = 3, so columns 5 to 10 show parameter 3 and columns 11 to 16
                                ' show parameter 4.
                                Cnt = ((MyPageNumber - 1) \ iNeededPagesPerParam) * 2 + 1
                                g.DrawString(iParamName(Cnt), fnt1, Brushes.White, X + 34, Y, formatCenter)
                            Case 11 To 16
                                Cnt = ((MyPageNumber - 1) \ iNeededPagesPerParam) * 2 + 2
                                g.DrawString(iParamName(Cnt), fnt1, Brushes.White, X + 34, Y, formatCenter)
                        End Select
                    Case 2
                        Select Case i
                            Case 3
                                g.DrawString("of", fnt1, Brushes.White, X + 19, Y, formatCenter)
                            Case 4
                                sTmp = ObjGlobalization.GetMessage("RPAvg", "").ToString
                                g.DrawString(sTmp, fnt1, Brushes.White, X + 34, Y, formatCenter)
                            Case 5
                                g.DrawString("Min.", fnt1, Brushes.White, X + 34, Y, formatCenter)
                            Case 6
                                sTmp = ObjGlobalization.GetMessage("RPAvg", "").ToString
                                g.DrawString(sTmp, fnt1, Brushes.White, X + 34, Y, formatCenter)
                            Case 7
                                g.DrawString("Max.", fnt1, Brushes.White, X + 34, Y, formatCenter)
                            Case 8
                                g.DrawString("CV%", fnt1, Brushes.White, X + 34, Y, formatCenter)
                            Case 9
                                g.DrawString("Q95%", fnt1, Brushes.White, X + 34, Y, formatCenter)
                            Case 10
                                g.DrawString("Q99%", fnt1, Brushes.White, X + 34, Y, formatCenter)
                            Case 11
                                ' The second parameter of a pair may have an empty name, for
                                ' example when there is an odd number of parameters. Its
                                ' subheadings in columns 11 to 16 are drawn only when the name is
                                ' non-empty.
                                Cnt = ((MyPageNumber - 1) \ iNeededPagesPerParam) * 2 + 2
                                If iParamName(Cnt) <> "" Then g.DrawString("Min.", fnt1, Brushes.White, X + 34, Y, formatCenter)
                            Case 12
                                Cnt = ((MyPageNumber - 1) \ iNeededPagesPerParam) * 2 + 2
                                If iParamName(Cnt) <> "" Then
                                    sTmp = ObjGlobalization.GetMessage("RPAvg", "").ToString
                                    g.DrawString(sTmp, fnt1, Brushes.White, X + 34, Y, formatCenter)
                                End If
                            Case 13
                                Cnt = ((MyPageNumber - 1) \ iNeededPagesPerParam) * 2 + 2
                                If iParamName(Cnt) <> "" Then g.DrawString("Max.", fnt1, Brushes.White, X + 34, Y, formatCenter)
                            Case 14
                                Cnt = ((MyPageNumber - 1) \ iNeededPagesPerParam) * 2 + 2
                                If iParamName(Cnt) <> "" Then g.DrawString("CV%", fnt1, Brushes.White, X + 34, Y, formatCenter)
                            Case 15
                                Cnt = ((MyPageNumber - 1) \ iNeededPagesPerParam) * 2 + 2
                                If iParamName(Cnt) <> "" Then g.DrawString("Q95%", fnt1, Brushes.White, X + 34, Y, formatCenter)
                            Case 16
                                Cnt = ((MyPageNumber - 1) \ iNeededPagesPerParam) * 2 + 2
                                If iParamName(Cnt) <> "" Then g.DrawString("Q99%", fnt1, Brushes.White, X + 34, Y, formatCenter)
                        End Select
                    Case 3
                        Select Case i
                            Case 3
                                g.DrawString("lim.", fnt1, Brushes.White, X + 19, Y, formatCenter)
                            Case 4
                                g.DrawString("[sec]", fnt1, Brushes.White, X + 34, Y, formatCenter)
                            Case 5 To 7
                                ' Units go only under the Min, Avg and Max columns of each
                                ' parameter, drawn 2 units lower than the row's text.
                                Cnt = ((MyPageNumber - 1) \ iNeededPagesPerParam) * 2 + 1
                                g.DrawString(iParamUdm(Cnt), fnt1, Brushes.White, X + 34, Y + 2, formatCenter)
                            Case 11 To 13
                                Cnt = ((MyPageNumber - 1) \ iNeededPagesPerParam) * 2 + 2
                                g.DrawString(iParamUdm(Cnt), fnt1, Brushes.White, X + 34, Y + 2, formatCenter)
                        End Select
                End Select
            Next
        Next

        'print first gray row after header row
        For i = 1 To 24
            ' Shades column 1 of all 24 data rows, which hold the bobbin or test label.
            g.FillRectangle(Brushes.LightGray, 30, 205 + (i - 1) * 15, 48, 15)
        Next
        'print Vertical grid after gray row
        'Righe orizzontali dopo la gray row
        'print orizzonatl grid after gray row
        For p = 1 To 25
            ' 25 horizontal lines close the 24 rows between y = 205 and 565. The vertical lines
            ' start at 160, so they also split the heading cells. The 17th vertical, at 30 + 16*68
            ' = 1118, is the right border.
            Y = 205 + (p - 1) * 15
            g.DrawLine(Pens.Black, 30, Y, 1118, Y)
            'Colonne verticali
            For i = 1 To (16 + 1)
                Select Case i
                    Case 1
                        X = 30
                    Case 2
                        X = 78
                    Case 3
                        X = 196
                    Case Else
                        X = 30 + (i - 1) * 68
                End Select
                g.DrawLine(Pens.Black, X, 160, X, 565)
            Next i
        Next


        '*************** Print TOTAL/AVERAGES*************************
        sTmp = ObjGlobalization.GetMessage("RPOverallResult", "").ToString
        g.DrawString(sTmp, fnt, Brushes.Black, 30, 575)

        For p = 1 To 6 ' 6 TOT * 15 + 590 segna il primo y ma aumentare y di 15
            ' The statistics block has six rows from y = 590, one per statistic, with the label
            ' column shaded like the data grid.
            g.FillRectangle(Brushes.LightGray, 30, 590 + (p - 1) * 15, 48, 15)
        Next

        For p = 1 To 7
            Y = 590 + (p - 1) * 15
            g.DrawLine(Pens.Black, 30, Y, 1118, Y)
            'Colonne verticali
            For i = 1 To (16 + 1)
                Select Case i
                    Case 1
                        X = 30
                    Case 2
                        X = 78
                    Case 3
                        X = 196
                    Case Else
                        X = 30 + (i - 1) * 68
                End Select
                g.DrawLine(Pens.Black, X, 590, X, 680)
            Next i
        Next

        ' Gives the first dDataArray row for this page, for example page 2 gives rows 25 to 48.
        ' The same Cnt is the start row passed to ConteggiInVerticale.
        Cnt = (MyPageNumber - 1) * 24 + 1
        i = 0

        'qui vado a prendere le 24 righe di ogni pagina e le metto sulla stampa
        For I1 As Integer = Cnt To Cnt + 23
            i += 1
            For p = 1 To 16

                Select Case p
                    Case 1
                        ' Text X values are cell centers: 54 = 30 + 24 for column 1, and 64 +
                        ' (p-1)*68 is a slot's start plus 34.
                        g.DrawString(dDataArray(I1, 1), fnt2, Brushes.Black, 54, 205 + (i - 1) * 15, formatCenter)
                    Case 2
                        g.DrawString(dDataArray(I1, 2), fnt2, Brushes.Black, 137, 205 + (i - 1) * 15, formatCenter)
                    Case 3
                        g.DrawString(dDataArray(I1, 3), fnt2, Brushes.Black, 215, 205 + (i - 1) * 15, formatCenter)
                    Case Else
                        ' dDataArray must have at least Cnt + 23 rows and 16 columns for every
                        ' printed page, or the indexing fails.
                        g.DrawString(dDataArray(I1, p), fnt2, Brushes.Black, 64 + (p - 1) * 68, 205 + (i - 1) * 15, formatCenter)
                End Select
            Next
        Next

        'GESTIONE TOTALI con sommatorie ...
        ReDim dTotArray(6, 16)
        ' The ReDim above clears all totals for each page. Statistics are computed only for
        ' columns 4 to 16, each over TESTNUM rows starting at this page's first row; columns 1 to
        ' 3 get no statistics.
        For p = 4 To 16
            ConteggiInVerticale(p, MyPageNumber, objJob.TESTNUM, Cnt)
        Next

        For i = 1 To 6
            Y = 590 + (i - 1) * 15
            For p = 1 To 16

                Select Case p
                    Case 1
                        X = 54
                        ' Only the row label in column 1 (bold) and columns 4 to 16 are drawn;
                        ' columns 2 and 3 stay blank although X is assigned.
                        g.DrawString(dTotArray(i, p), fnt, Brushes.Black, X, Y, formatCenter)
                    Case 2
                        X = 78
                    Case 3
                        X = 196
                    Case Else

                        X = 64 + (p - 1) * 68
                        g.DrawString(dTotArray(i, p), fnt2, Brushes.Black, X, Y, formatCenter)
                End Select
            Next
        Next


        ' Setting HasMorePages makes the PrintDocument raise PrintPage again for the next page.
        If MyPageNumber < iNeededPages Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            ' The reset lets a later print or preview start again at page 1 and data row 1.
            MyPageNumber = 0
        End If
        ' Disposed here because they are created anew on every page.
        fnt.Dispose()
        fnt1.Dispose()
        fnt2.Dispose()
        formatRight.Dispose()
        formatCenter.Dispose()
    End Sub


    ''' <summary>
    ''' Fills column iCol of dTotArray with six statistics over rows iStart to iStart + iRows - 1 of
    ''' the same column of dDataArray. With iRows = 0 no points are added. dTotArray must already be
    ''' dimensioned by the caller.
    ''' </summary>
    Private Sub ConteggiInVerticale(ByVal iCol As Integer, ByVal iPage As Integer, ByVal iRows As Integer, ByVal iStart As Integer)

        ' The row labels are rewritten with the same values on every call, so they are set
        ' whichever column is computed first.
        dTotArray(1, 1) = "MIN"
        dTotArray(2, 1) = ObjGlobalization.GetMessage("RPAvg", "").ToString.ToUpper
        dTotArray(3, 1) = "MAX"
        dTotArray(4, 1) = "CV%"
        dTotArray(5, 1) = "Q95%"
        dTotArray(6, 1) = "Q99%"


        ' A new clsPoints is initialized for each column, so values from one column never mix into
        ' another's statistics.
        Dim aPoints As clsPoints = New clsPoints
        aPoints.Initialize()
        'GESTIONE TOTALI con sommatorie ...
        For i As Integer = iStart To iStart + iRows - 1
            ' Points are numbered 1 to iRows as the X value, and the cell text becomes Y through
            ' CDbl. CDbl raises an exception for empty or non-numeric text, which ends the page's
            ' printing.
            aPoints.AddItem(i - iStart + 1, CDbl(dDataArray(i, iCol)))
        Next

        ' "#0.00" always gives two decimals and at least one integer digit, for example 3.14159
        ' becomes "3.14" and 0.5 becomes "0.50".
        dTotArray(1, iCol) = Format(aPoints.YMin(), "#0.00")
        dTotArray(2, iCol) = Format(aPoints.YMedio(), "#0.00")
        dTotArray(3, iCol) = Format(aPoints.YMax(), "#0.00")
        dTotArray(4, iCol) = Format(aPoints.CV(), "#0.00")
        dTotArray(5, iCol) = Format(aPoints.Q95(), "#0.00")
        dTotArray(6, iCol) = Format(aPoints.Q99(), "#0.00")
    End Sub

End Class
