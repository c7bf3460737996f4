' Prints a landscape, multi-page report of test results through the PrintDocument2 events. Each
' PrintPage call draws a logo and the job heading. It then draws either the first-page statistics
' tables or one page of per-test rows, reading values in strict order from dDataArray through the
' form-level cursor iStart. The page number and the bobbin and test counters (MyPageNumber,
' iBobIndex, iTestIndex) are form state, so they carry over between successive PrintPage calls and
' must follow the page sequence. PrintHeader draws the three-row white-on-black column heading
' above the tables, and QueryPageSettings sets landscape before each page is laid out.
Imports System.Drawing.Printing

Partial Public Class frmDataRetrieve
    Inherits System.Windows.Forms.Form


    'For Detailed Output


#Region "Printing Commands"
    'Handles the PrintPage event of PrintDocument2
    Private Sub PrintDocument2_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        'This procedure is the print page event
        Dim PageToPrint As Graphics = e.Graphics


        ' The width-2 pen draws the thicker rule that separates a bobbin's test rows from its
        ' summary rows.
        Dim blackPen As New System.Drawing.Pen(Color.Black, 2)
        Dim MyCharTitle, MyCharTitle1, MyCharText As Font
        Dim sTmp, sTmp2 As String
        Dim myStringFormatR, myStringFormatC As StringFormat

        Dim iX As Integer = 0 ' uso con stringa
        Dim iY As Integer = 0
        Dim iCol As Integer = 0 'uso con numerico

        Dim iCY As Integer = 0 'conta le Y da processare
        Dim iiY As Integer
        Dim iHeight As Integer


        'allineamento a destra della stringa
        myStringFormatR = New StringFormat
        ' Far alignment makes a string end at the given x, so numeric cells are right-aligned
        ' against a column border; Center alignment centers labels on a column's midpoint, such as
        ' x=54 for the first column, which runs from 30 to 78.
        myStringFormatR.Alignment = StringAlignment.Far

        myStringFormatC = New StringFormat
        myStringFormatC.Alignment = StringAlignment.Center

        'Font impiegati
        MyCharTitle1 = New Font("Arial", 9, FontStyle.Regular)
        MyCharTitle = New Font("Arial", 9, FontStyle.Bold)
        MyCharText = New Font("Arial", 7, FontStyle.Bold)

        'disegna il logo
        'E' fissato come posizione, e dimensione in quanto le pagine sono verticali
        PageToPrint.DrawImage(My.Resources.TomLogo, 30, 20, 100, 40)
        PageToPrint.DrawString("TensoTester v1.0.0 - www.testlab.example", MyCharTitle, Brushes.Black, 132, 19)

        ' The page counter is form state: it is 1 on the first call of a print job and is reset to
        ' 0 after the last page.
        MyPageNumber += 1


        'intestazione CUSTOMIZED in c0 e C1
        sTmp = ObjGlobalization.GetMessage("RPSampleID", "").ToString & ": " & objJob.IDJOB.ToString & "  " & Format(Now, "dd/MM/yyyy") & " " & Format(Now, "HH:mm") & " "
        sTmp = sTmp & ObjGlobalization.GetMessage("RPOperator", "").ToString & ": " & objJob.IDOPERATOR & "  Pag. " & MyPageNumber.ToString & "/" & iNeededPages.ToString
        ' The heading is right-aligned 50 units in from the page's right edge, so it stays flush
        ' right whatever the paper width.
        PageToPrint.DrawString(sTmp, MyCharTitle, Brushes.Black, e.PageBounds.Width - 50, 19, myStringFormatR)
        PageToPrint.DrawString(objJob.CUSTOMERNAME, MyCharTitle, Brushes.Black, e.PageBounds.Width - 50, 36, myStringFormatR)


        'intestazioni dei dati di SINTESI (do per scontata la riga 60)
        sTmp = ObjGlobalization.GetMessage("RPArticle", "").ToString & ": "
        ' Each summary label is right-aligned to end where its value column begins; the matching
        ' value is drawn left-aligned 5 units further right, for example a label ending at 550 and
        ' its value starting at 555.
        PageToPrint.DrawString(sTmp, MyCharTitle, Brushes.Black, 30, 70)

        sTmp = ObjGlobalization.GetMessage("RPNSamples", "").ToString & ": "
        PageToPrint.DrawString(sTmp, MyCharTitle, Brushes.Black, 550, 70, myStringFormatR)

        sTmp = ObjGlobalization.GetMessage("RPMAterial", "").ToString & ": "
        PageToPrint.DrawString(sTmp, MyCharTitle, Brushes.Black, 760, 70, myStringFormatR)

        sTmp = ObjGlobalization.GetMessage("RPMAterialType", "").ToString & ": "
        PageToPrint.DrawString(sTmp, MyCharTitle, Brushes.Black, 970, 70, myStringFormatR)

        sTmp = ObjGlobalization.GetMessage("RPNominalCount", "").ToString & ": "
        PageToPrint.DrawString(sTmp, MyCharTitle, Brushes.Black, 135, 85, myStringFormatR)

        sTmp = ObjGlobalization.GetMessage("RPSpeed", "").ToString & ": "
        PageToPrint.DrawString(sTmp, MyCharTitle, Brushes.Black, 340, 85, myStringFormatR)

        sTmp = ObjGlobalization.GetMessage("RPInitialLength", "").ToString & ": "
        PageToPrint.DrawString(sTmp, MyCharTitle, Brushes.Black, 550, 85, myStringFormatR)

        sTmp = ObjGlobalization.GetMessage("RPPreTension", "").ToString & ": "
        PageToPrint.DrawString(sTmp, MyCharTitle, Brushes.Black, 760, 85, myStringFormatR)

        PageToPrint.DrawString("Pc1:", MyCharTitle, Brushes.Black, 970, 85, myStringFormatR)


        sTmp = ObjGlobalization.GetMessage("RPForceLimit", "").ToString & ": "
        PageToPrint.DrawString(sTmp, MyCharTitle, Brushes.Black, 135, 100, myStringFormatR)

        sTmp = ObjGlobalization.GetMessage("RPElongLimit", "").ToString & ": "
        PageToPrint.DrawString(sTmp, MyCharTitle, Brushes.Black, 340, 100, myStringFormatR)

        sTmp = ObjGlobalization.GetMessage("RPCustomer", "").ToString & ": "
        PageToPrint.DrawString(sTmp, MyCharTitle, Brushes.Black, 550, 100, myStringFormatR)

        sTmp = ObjGlobalization.GetMessage("RPComments", "").ToString & ": "
        PageToPrint.DrawString(sTmp, MyCharTitle, Brushes.Black, 135, 115, myStringFormatR)


        PageToPrint.DrawString(objJob.ARTICLE, MyCharTitle1, Brushes.Black, 85, 70)

        sTmp = objJob.TESTNUM.ToString & " " & ObjGlobalization.GetMessage("RPeach", "").ToString & " " & objJob.TESTWITHIN.ToString & " " & ObjGlobalization.GetMessage("RPtests", "").ToString & " "
        PageToPrint.DrawString(sTmp, MyCharTitle1, Brushes.Black, 555, 70)

        PageToPrint.DrawString(objJob.MATERIAL, MyCharTitle1, Brushes.Black, 765, 70)

        PageToPrint.DrawString(objJob.MATERIALTYPE, MyCharTitle1, Brushes.Black, 975, 70)


        ' The elongation-unit text, with any "% " removed, is reused as the length unit for speed
        ' (with "/min" appended), for the initial length and for the elongation limit.
        sTmp2 = udmEDesc(objJob.MELONGATIONUNIT)
        sTmp2 = sTmp2.Replace("% ", "")


        PageToPrint.DrawString(objJob.NOMINALCOUNT.ToString & "/" & objJob.TWISTS.ToString & " " & udmTitDesc(objJob.MCOUNTUNIT), MyCharTitle1, Brushes.Black, 140, 85)
        PageToPrint.DrawString(objJob.TESTSPEED.ToString & " " & sTmp2 & "/min", MyCharTitle1, Brushes.Black, 345, 85)
        PageToPrint.DrawString(objJob.INITIALLENGTH.ToString & " " & sTmp2, MyCharTitle1, Brushes.Black, 555, 85)
        PageToPrint.DrawString(objJob.PRETENSION.ToString & " " & udmPDesc(0), MyCharTitle1, Brushes.Black, 765, 85)

        ' A limit line is drawn only when at least one bound is non-empty, in the form min < unit
        ' < max; an empty bound leaves that side blank.
        If objJob.FORCELIMITMIN <> "" Or objJob.FORCELIMITMAX <> "" Then
            PageToPrint.DrawString(objJob.FORCELIMITMIN.ToString & " < " & udmFDesc(objJob.MFORCEUNIT) & " < " & objJob.FORCELIMITMAX.ToString, MyCharTitle1, Brushes.Black, 140, 100)
        End If

        If objJob.ELONGATIONLIMITMIN <> "" Or objJob.ELONGATIONLIMITMAX <> "" Then
            PageToPrint.DrawString(objJob.ELONGATIONLIMITMIN.ToString & " < " & sTmp2 & " < " & objJob.ELONGATIONLIMITMAX.ToString, MyCharTitle1, Brushes.Black, 345, 100)
        End If
        PageToPrint.DrawString(objJob.CUSTOMERNAME, MyCharTitle1, Brushes.Black, 555, 100) '.CUSTOMERNAME come ragione sociale fissa
        PageToPrint.DrawString(objJob.COMMENTS1, MyCharTitle1, Brushes.Black, 140, 115)
        PageToPrint.DrawString(objJob.COMMENTS2, MyCharTitle1, Brushes.Black, 140, 130)


        ' Page 1 draws the two six-row statistics tables; every later page draws per-test rows.
        If MyPageNumber = 1 Then

            ' The counters are reset here so the first bobbin is numbered 1; iStart is not touched
            ' here, so it has to be positioned before page 1 is drawn.
            iTestIndex = 0
            iBobIndex = 1

            iY = 150
            'stampo i dati
            'intestazione
            PageToPrint.FillRectangle(Brushes.Black, 30, iY, 1088, 45)

            ' "B" selects the bobbin label for the first heading cell; later pages pass "T" for
            ' the test label.
            PrintHeader(PageToPrint, iY, "B")


            ' PrintHeader gets iY by value, so the 45-unit header height (three 15-unit text rows)
            ' is added here.
            iY += 45
            sTmp = ObjGlobalization.GetMessage("RPBetweenResult", "").ToString
            PageToPrint.DrawString(sTmp, MyCharTitle, Brushes.Black, 30, iY)

            ' Shades the label column (30–78) and the 38-wide cell at 196–234 for the six rows of
            ' both tables; the second table's rows sit 105 units lower, so row 1 is at y=210 and
            ' at y=315.
            For i As Integer = 1 To 6
                iY = 210 + (i - 1) * 15
                PageToPrint.FillRectangle(Brushes.LightGray, 30, iY, 48, 15)
                PageToPrint.FillRectangle(Brushes.LightGray, 196, iY, 38, 15)

                iY += 105
                PageToPrint.FillRectangle(Brushes.LightGray, 30, iY, 48, 15)
                PageToPrint.FillRectangle(Brushes.LightGray, 196, iY, 38, 15)
            Next


            ' Columns 1–3 have irregular left edges (30, 78, 196); from column 4 on, the edges
            ' step by 68, so column 4 is at 234 and column 17 at 30+16*68=1118, the same right
            ' edge as the 1088-wide header bar that starts at 30.
            For iCol = 1 To 17
                'Caso specifici dei Tempi non linari
                Select Case iCol
                    Case 1 'codice bobina
                        iX = 30

                    Case 2 'Tempo
                        iX = 78
                    Case 3 'outlimit
                        iX = 196

                    Case Else 'altre colonne
                        iX = 30 + (iCol - 1) * 68
                End Select

                ' Both tables get the same vertical rules: the first spans y 210–300 and the
                ' second y 315–405, six 15-unit rows each.
                PageToPrint.DrawLine(Pens.Black, iX, 210, iX, 300)
                PageToPrint.DrawLine(Pens.Black, iX, 315, iX, 405)
            Next

            ' Seven horizontal rules bound six rows; the seventh pass draws only the closing rule
            ' and reads no data.
            For iCY = 1 To 7
                iY = 210 + (iCY - 1) * 15

                PageToPrint.DrawLine(Pens.Black, 30, iY, 1118, iY)

                Select Case iCY
                    Case 1
                        PageToPrint.DrawString("Min.", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)
                    Case 2
                        PageToPrint.DrawString("Med.", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)
                    Case 3
                        PageToPrint.DrawString("Max.", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)
                    Case 4
                        PageToPrint.DrawString("CV%", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)
                    Case 5
                        PageToPrint.DrawString("Q95%", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)
                    Case 6
                        PageToPrint.DrawString("Q99%", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)
                End Select


                If iCY < 7 Then
                    For iCol = 4 To 17 'salto le prime tre colonne

                        iX = 30 + (iCol - 1) * 68
                        ' dDataArray columns 0–13 are right-aligned at x=234, 302 … 1118. Column 0
                        ' therefore ends in the 196–234 cell under the "Out of lim." heading,
                        ' column 1 under the time heading, and columns 2–13 under the parameter
                        ' headings.
                        PageToPrint.DrawString(dDataArray(iStart, iCol - 4), MyCharText, Brushes.Black, iX, iY + 2, myStringFormatR)

                    Next
                    ' Each drawn row consumes one dDataArray row, so the six rows read here must
                    ' be followed in the array by the six rows of the second table.
                    iStart = iStart + 1
                End If
            Next

            ' The second table's title is drawn on the first table's bottom rule at y=300, in the
            ' 15-unit gap before its rows start at 315.
            iY = 300
            sTmp = ObjGlobalization.GetMessage("RPOverallResult", "").ToString
            PageToPrint.DrawString(sTmp, MyCharTitle, Brushes.Black, 30, iY)

            For iCY = 1 To 7
                iY = 315 + (iCY - 1) * 15

                PageToPrint.DrawLine(Pens.Black, 30, iY, 1118, iY)

                Select Case iCY
                    Case 1
                        PageToPrint.DrawString("Min.", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)
                    Case 2
                        PageToPrint.DrawString("Med.", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)
                    Case 3
                        PageToPrint.DrawString("Max.", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)
                    Case 4
                        PageToPrint.DrawString("CV%", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)
                    Case 5
                        PageToPrint.DrawString("Q95%", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)
                    Case 6
                        PageToPrint.DrawString("Q99%", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)
                End Select


                If iCY < 7 Then
                    For iCol = 4 To 17 'salto le prime tre colonne

                        iX = 30 + (iCol - 1) * 68
                        PageToPrint.DrawString(dDataArray(iStart, iCol - 4), MyCharText, Brushes.Black, iX, iY + 2, myStringFormatR)

                    Next
                    iStart = iStart + 1
                End If
            Next


        Else
            'Es. nella PRIMA PAGINA STAMPO 40 righe con Intestazione, Testata (36) e OverallResults (6), oltre alla testata grigia che e sempre A parte
            'nella seconda pag stampo MAX 3 BOBS contemporaneamente, le prime due con 80 Righe e Header, la terza con 40 RIghe
            'calcolo il Max Rows per Pagina che per ora sono 40 
            'Totale display BOBINE quindi 120 (compresi gli Headers)
            'quindi le posizioni delle bobine e i file previsti nella pagia KO n sono sempre quelli

            iY = 150

            ' With one bobbin per page, a bobbin's tests can span several pages; otherwise several
            ' complete bobbins are stacked on one page.
            If iBobbinsInPage = 1 Then

                'stampo la riga nera SEMPRE INDIPENDENTEMENTE
                'over print della riga nera
                PageToPrint.FillRectangle(Brushes.Black, 30, iY, 1088, 45)

                PrintHeader(PageToPrint, iY, "T")
                iY += 45

                ' Pages that are not the last page of a bobbin print iRowPerPage rows.
                iCY = 1
                iiY = iRowPerPage
                Dim bEndBob As Boolean = False

                ' With iNeededPagesPerBobbin = 3, pages 4, 7, 10… give (page−1) Mod 3 = 0 and are
                ' treated as the last page of a bobbin, while pages 2–3, 5–6… are full pages; page
                ' 1 is handled above.
                If (MyPageNumber - 1) Mod iNeededPagesPerBobbin = 0 Then 'se è il resto della pagina delle bobine, cioè l'ultima pagina della bobina
                    ' This gives the rows left for the last page. For example, iRowsPerBobbin=100,
                    ' iNeededPagesPerBobbin=3 and iTestsInBobbin=40 give 100 − 2*40 − 4 = 16 rows,
                    ' which also sets the length of the vertical rules below.
                    iiY = CInt(iRowsPerBobbin - ((iNeededPagesPerBobbin - 1) * iTestsInBobbin) - 4)
                    bEndBob = True
                End If
                ' The vertical rule length is 15 page units per row.
                iHeight = iiY * 15

                For iCol = 1 To 17
                    'Caso specifici dei Tempi non linari
                    Select Case iCol
                        Case 1 'codice bobina
                            iX = 30

                        Case 2 'Tempo
                            iX = 78
                        Case 3 'outlimit
                            iX = 196

                        Case Else 'altre colonne
                            iX = 30 + (iCol - 1) * 68
                    End Select

                    PageToPrint.DrawLine(Pens.Black, iX, iY, iX, iY + iHeight)
                Next

                ' The loop runs iiY+1 times: each of the first iiY passes prints one row, and the
                ' extra pass only draws the closing horizontal rule.
                For iCY = iCY To iiY + 1
                    PageToPrint.DrawLine(Pens.Black, 30, iY, 1118, iY)

                    If iCY < iiY + 1 Then 'stampa una future LINE 
                        iTestIndex += 1
                        ' Running past the bobbin's test count triggers either the bobbin's
                        ' summary block (on its last page) or a move to the next bobbin's first
                        ' test.
                        If iTestIndex > objJob.TESTWITHIN Then
                            'Ho finito la Bobina
                            If bEndBob = True Then 'se è il resto della pagina delle bobine, cioè l'ultima pagina della bobina
                                ' Clearing the flag keeps the summary from being drawn twice on
                                ' this page.
                                bEndBob = False
                                'stampo una linea spessa e le righe dei dati di SINTESI
                                PageToPrint.DrawLine(blackPen, 30, iY, 1118, iY)
                                'Min.
                                PageToPrint.DrawString("Min.", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)

                                ' Summary rows use the same column positions as test rows and
                                ' consume the next six dDataArray rows in the order Min., Avg.,
                                ' Max., CV%, Q95%, Q99%.
                                For iCol = 4 To 17 'salto le prime tre colonne
                                    iX = 30 + (iCol - 1) * 68
                                    PageToPrint.DrawString(dDataArray(iStart, iCol - 4), MyCharText, Brushes.Black, iX, iY + 2, myStringFormatR)
                                Next
                                iStart = iStart + 1

                                iY += 15
                                PageToPrint.DrawLine(Pens.Black, 30, iY, 1118, iY)
                                'Avg.
                                PageToPrint.DrawString("Avg.", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)

                                For iCol = 4 To 17 'salto le prime tre colonne
                                    iX = 30 + (iCol - 1) * 68
                                    PageToPrint.DrawString(dDataArray(iStart, iCol - 4), MyCharText, Brushes.Black, iX, iY + 2, myStringFormatR)
                                Next
                                iStart = iStart + 1

                                iY += 15
                                PageToPrint.DrawLine(Pens.Black, 30, iY, 1118, iY)

                                'Max.
                                PageToPrint.DrawString("Max.", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)

                                For iCol = 4 To 17 'salto le prime tre colonne
                                    iX = 30 + (iCol - 1) * 68
                                    PageToPrint.DrawString(dDataArray(iStart, iCol - 4), MyCharText, Brushes.Black, iX, iY + 2, myStringFormatR)
                                Next
                                iStart = iStart + 1

                                iY += 15
                                PageToPrint.DrawLine(Pens.Black, 30, iY, 1118, iY)

                                'CV%.
                                PageToPrint.DrawString("CV%", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)

                                For iCol = 4 To 17 'salto le prime tre colonne

                                    iX = 30 + (iCol - 1) * 68
                                    PageToPrint.DrawString(dDataArray(iStart, iCol - 4), MyCharText, Brushes.Black, iX, iY + 2, myStringFormatR)

                                Next
                                iStart = iStart + 1

                                iY += 15
                                PageToPrint.DrawLine(Pens.Black, 30, iY, 1118, iY)


                                'Q95%
                                PageToPrint.DrawString("Q95%", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)

                                For iCol = 4 To 17 'salto le prime tre colonne
                                    iX = 30 + (iCol - 1) * 68
                                    PageToPrint.DrawString(dDataArray(iStart, iCol - 4), MyCharText, Brushes.Black, iX, iY + 2, myStringFormatR)
                                Next
                                iStart = iStart + 1

                                iY += 15
                                PageToPrint.DrawLine(Pens.Black, 30, iY, 1118, iY)

                                'Q99%
                                PageToPrint.DrawString("Q99%", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)

                                For iCol = 4 To 17 'salto le prime tre colonne
                                    iX = 30 + (iCol - 1) * 68
                                    PageToPrint.DrawString(dDataArray(iStart, iCol - 4), MyCharText, Brushes.Black, iX, iY + 2, myStringFormatR)
                                Next
                                iStart = iStart + 1

                                iY += 15
                                ' This bottom rule closes the sixth summary row.
                                PageToPrint.DrawLine(Pens.Black, 30, iY, 1118, iY)
                                'end last line

                                'vado in pagina nuova
                                'spengo il contatore delle righe della bobina
                                iTestIndex = 0
                                ' The counters now stand just before the first test of the next
                                ' bobbin, which starts on a fresh page; leaving the loop skips the
                                ' rest of this page.
                                iBobIndex += 1
                                'serve per sforare nella riga successiva che dovrebbe essere una dello step successivo
                                Exit For

                            Else
                                'per gestire le volte che è la prima pagina, ma è la seconda, terza...
                                iTestIndex = 1
                                ' Outside the last page, the test number wraps straight to test 1
                                ' of the next bobbin, and that row is still printed below.
                                iBobIndex += 1
                            End If
                        End If

                        ' Rows are printed only while bobbins remain; past iBobCount the current
                        ' row is closed with a rule and the page ends early.
                        If iBobIndex <= iBobCount Then
                            'Se continuo ad avere bobine da stampe
                            'stampo sempre il testo della prima cella in col A
                            sTmp = iBobIndex.ToString & "/" & iTestIndex.ToString
                            ' The label reads bobbin/test, for example "2/15" for the fifteenth
                            ' test of bobbin 2, centered in the first column.
                            PageToPrint.DrawString(sTmp, MyCharTitle, Brushes.Black, 54, iY, myStringFormatC)

                            For iCol = 4 To 17 'salto le prime tre colonne

                                iX = 30 + (iCol - 1) * 68
                                PageToPrint.DrawString(dDataArray(iStart, iCol - 4), MyCharText, Brushes.Black, iX, iY + 2, myStringFormatR)

                            Next
                            iStart = iStart + 1 'leggo i dati della riga successiva nella verifica delle funzioni
                        Else
                            iY += 15
                            PageToPrint.DrawLine(Pens.Black, 30, iY, 1118, iY)
                            Exit For
                        End If
                    End If

                    'mi sposto di una riga
                    iY += 15
                Next iCY
            Else
                'nella seconda pag stampo MAX 3 BOBS contemporaneamente, le prime due con 80 Righe e Header, la terza con 40 RIghe
                'calcolo il Max Rows per Pagina che per ora sono 40 
                'Totale display BOBINE quindi 120 (compresi gli Headers)
                'quindi le posizioni delle bobine e i file previsti nella pagia KO n sono sempre quelli

                For iBobInPage As Integer = 1 To iBobbinsInPage

                    ' A bobbin slot on the page is filled only while iBobIndex is below iBobCount;
                    ' other slots stay blank.
                    If iBobIndex < iBobCount Then

                        PageToPrint.FillRectangle(Brushes.Black, 30, iY, 1088, 45)

                        PrintHeader(PageToPrint, iY, "T")
                        iY = iY + 45

                        ' Vertical rules cover the test rows plus six summary rows: with
                        ' iTestsInBobbin=20 they run (20+6)*15 = 390 units below the header.
                        iiY = (iTestsInBobbin + 6) * 15
                        For iCol = 1 To 17
                            'Caso specifici dei Tempi non linari
                            Select Case iCol
                                Case 1 'codice bobina
                                    iX = 30

                                Case 2 'Tempo
                                    iX = 78
                                Case 3 'outlimit
                                    iX = 196

                                Case Else 'altre colonne
                                    iX = 30 + (iCol - 1) * 68
                            End Select

                            PageToPrint.DrawLine(Pens.Black, iX, iY, iX, iY + iiY)
                        Next

                        ' This draws iTestsInBobbin+1 rules; the last one, drawn with the 2-unit
                        ' pen, separates the tests from the summary.
                        For iCY = 1 To iTestsInBobbin + 1
                            If iCY = iTestsInBobbin + 1 Then
                                PageToPrint.DrawLine(blackPen, 30, iY, 1118, iY)
                            Else
                                PageToPrint.DrawLine(Pens.Black, 30, iY, 1118, iY)
                            End If

                            'stampa una future LINE 
                            If iCY <= iTestsInBobbin Then
                                ' Data is drawn before the counters move, yet label and data land
                                ' on the same row because iY changes only at the end of the pass.
                                For iCol = 4 To 17 'salto le prime tre colonne
                                    iX = 30 + (iCol - 1) * 68
                                    PageToPrint.DrawString(dDataArray(iStart, iCol - 4), MyCharText, Brushes.Black, iX, iY + 2, myStringFormatR)
                                Next
                                iStart = iStart + 1
                            End If

                            If iCY < iTestsInBobbin + 1 Then
                                iTestIndex += 1

                                ' iTestIndex runs on from the previous slot, so the first row of a
                                ' new slot wraps it to 1 and moves to the next bobbin; starting
                                ' from 0 after page 1, the first row reads "1/1".
                                If iTestIndex > iTestsInBobbin Then
                                    iTestIndex = 1
                                    iBobIndex += 1
                                End If


                                'stampo sempre il testo della prima cella in col A
                                sTmp = iBobIndex.ToString & "/" & iTestIndex.ToString
                                PageToPrint.DrawString(sTmp, MyCharTitle, Brushes.Black, 54, iY, myStringFormatC)
                            End If
                            'mi sposto di una riga
                            iY += 15

                        Next iCY

                        'end last line
                        iY -= 15

                        'stampo le righe dei dati di SINTESI
                        For iCY = 1 To 7
                            ' The loop above left iY one row past the thick rule, and stepping
                            ' back 15 makes the summary's first rule coincide with it; the seven
                            ' rules here bound the six summary rows.
                            PageToPrint.DrawLine(Pens.Black, 30, iY, 1118, iY)

                            Select Case iCY
                                Case 1
                                    PageToPrint.DrawString("Min.", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)
                                Case 2
                                    PageToPrint.DrawString("Avg.", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)
                                Case 3
                                    PageToPrint.DrawString("Max.", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)
                                Case 4
                                    PageToPrint.DrawString("CV%", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)
                                Case 5
                                    PageToPrint.DrawString("Q95%", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)
                                Case 6
                                    PageToPrint.DrawString("Q99%", MyCharText, Brushes.Black, 54, iY + 2, myStringFormatC)
                            End Select

                            ' The seventh pass draws only the closing rule and reads no data row.
                            If iCY < 7 Then
                                For iCol = 4 To 17 'salto le prime tre colonne
                                    iX = 30 + (iCol - 1) * 68
                                    PageToPrint.DrawString(dDataArray(iStart, iCol - 4), MyCharText, Brushes.Black, iX, iY + 2, myStringFormatR)
                                Next
                                iStart = iStart + 1
                            End If


                            ' After the last pass, iY is 15 below the final rule. With
                            ' iTestsInBobbin=20, the next slot's header therefore starts 405 units
                            ' below the end of this slot's header, one empty row after the
                            ' 390-unit table.
                            iY += 15
                        Next iCY
                    End If

                Next 'Bobine
            End If 'pagine normali senza le ultime

        End If

        ' HasMorePages makes the print system raise PrintPage again, so iNeededPages alone decides
        ' when the job ends and must be set before printing.
        If MyPageNumber < iNeededPages Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            ' Resetting lets the next print or preview of PrintDocument2 start again from page 1.
            MyPageNumber = 0

        End If

        ' The pen, fonts and formats are created again on each page and released here; e.Graphics
        ' is left alone because the print system owns it.
        blackPen.Dispose()
        MyCharTitle.Dispose()
        MyCharTitle1.Dispose()
        MyCharText.Dispose()
        myStringFormatR.Dispose()
        myStringFormatC.Dispose()

    End Sub

    'handles the Query PageSetting event
    Private Sub PrintDocument2_QueryPageSettings(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles PrintDocument2.QueryPageSettings
        ' The page is set to landscape before it is rendered; the layout reaches x=1118, which is
        ' wider than a portrait Letter or A4 page in the default hundredths-of-an-inch units.
        e.PageSettings.Landscape = True
    End Sub


    ''' <summary>
    ''' Draws the white column headings over the black bar the caller has already filled at ys; tp
    ''' "B" picks the bobbin label for the first column, and any other value picks the test label.
    ''' </summary>
    Private Sub PrintHeader(ByRef PageToPrint As Graphics, ByVal ys As Integer, ByVal tp As String)

        Dim MyCharTitle, MyCharTitle1, MyCharText As Font
        Dim iCont As Integer
        Dim sTmp As String
        Dim myStringFormatR, myStringFormatC As StringFormat

        Dim iX As Integer = 0 ' uso con stringa
        Dim iCol As Integer = 0 'uso con numerico


        'allineamento a destra della stringa
        myStringFormatR = New StringFormat
        myStringFormatR.Alignment = StringAlignment.Far


        myStringFormatC = New StringFormat
        myStringFormatC.Alignment = StringAlignment.Center

        'Font impiegati
        MyCharTitle1 = New Font("Arial", 8, FontStyle.Regular)
        MyCharTitle = New Font("Arial", 8, FontStyle.Bold)
        MyCharText = New Font("Arial", 6, FontStyle.Bold)

        ' Three heading rows, 15 units apart, fit the 45-unit black bar; rows 2 and 3 add text
        ' only under the out-of-limit and time columns, and row 3 also puts units under each
        ' parameter.
        For iCont = 1 To 3
            Select Case iCont
                Case 1
                    iX = 54
                    If tp = "B" Then
                        sTmp = ObjGlobalization.GetMessage("RPBobbin", "").ToString
                    Else
                        sTmp = ObjGlobalization.GetMessage("RPTest", "").ToString
                    End If
                    PageToPrint.DrawString(sTmp, MyCharTitle, Brushes.White, iX, ys, myStringFormatC)

                    ' 137 is the midpoint of the 78–196 column and 215 that of the 196–234 column,
                    ' so the centered headings sit over their cells.
                    iX = 137
                    sTmp = ObjGlobalization.GetMessage("RPMachine", "").ToString
                    PageToPrint.DrawString(sTmp, MyCharTitle, Brushes.White, iX, ys, myStringFormatC)

                    iX = 215
                    PageToPrint.DrawString("Out", MyCharTitle, Brushes.White, iX, ys, myStringFormatC)

                    ' The time heading at 268 centers on the 234–302 column; each parameter then
                    ' adds 68, so parameter 1 centers at 336 over the 302–370 column.
                    iX += 53
                    sTmp = ObjGlobalization.GetMessage("RPTime", "").ToString
                    PageToPrint.DrawString(sTmp, MyCharTitle, Brushes.White, iX, ys, myStringFormatC)

                    ' Names are centered from 336 in 68-unit steps; the twelfth lands at 1084, the
                    ' middle of the last column, 1050–1118.
                    For iCol = 1 To iParamCount
                        iX += 68
                        PageToPrint.DrawString(iParamName(iCol), MyCharTitle, Brushes.White, iX, ys, myStringFormatC)
                    Next

                Case 2
                    iX = 215
                    PageToPrint.DrawString("of", MyCharTitle, Brushes.White, iX, ys, myStringFormatC)

                    iX = iX + 53
                    sTmp = ObjGlobalization.GetMessage("RPAvg", "").ToString
                    PageToPrint.DrawString(sTmp, MyCharTitle, Brushes.White, iX, ys, myStringFormatC)

                Case 3
                    iX = 215
                    PageToPrint.DrawString("lim.", MyCharTitle, Brushes.White, iX, ys, myStringFormatC)

                    iX = iX + 53
                    PageToPrint.DrawString("[sec]", MyCharTitle, Brushes.White, iX, ys, myStringFormatC)

                    For iCol = 1 To iParamCount
                        iX += 68
                        PageToPrint.DrawString(iParamUdm(iCol), MyCharTitle, Brushes.White, iX, ys, myStringFormatC)
                    Next

            End Select
            ' ys is a by-value copy, so this stepping does not move the caller's iY.
            ys += 15
        Next

        MyCharTitle.Dispose()
        MyCharTitle1.Dispose()
        MyCharText.Dispose()
        myStringFormatR.Dispose()
        myStringFormatC.Dispose()
    End Sub

#End Region

End Class
