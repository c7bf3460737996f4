' Builds the bobbin report for the current job and then shows it in a print preview or sends it to
' the printer. The display settings choose which parameters appear. All Test rows of the job are
' loaded, and each run of TESTWITHIN consecutive rows is treated as one bobbin. Each bobbin's rows
' are gathered into clsPoints sets, and their min, mean, max, CV, Q95 and Q99 are written as
' formatted text into the form-level dDataArray. The page counts and dDataArray must be complete
' before PrintDocument1 is previewed or printed, and every page is printed in landscape.
' FillPoints separately writes one bobbin's raw values plus the same six statistics down a single
' column.
Imports System.Data.SqlClient
Partial Public Class frmDataRetrieve
    Inherits System.Windows.Forms.Form

    '------------------------------------
    '	fill a clsPoints structure with data from a column
    'and min, average, max, CV, Q95 and Q99
    Private Sub FillPoints(ByRef objSource As clsPoints, ByRef objTarget As clsPoints, _
                           ByVal iBob As Integer, ByVal iTest As Integer, ByVal iRow As Integer, _
                           ByVal iCol As Integer)
        '------------------------------------
        Dim ii, iFirst, iLast As Integer


        'copy points ----------------------
        objTarget.Initialize()

        ' The source holds the bobbins back to back, each with iTest points, so bobbin iBob starts
        ' after (iBob-1)*iTest items. For example, iBob=3 and iTest=5 give iFirst=11 and iLast=15.
        iFirst = (iBob - 1) * iTest + 1
        iLast = iFirst + iTest - 1

        ' objTarget is renumbered from 1, so its statistics cover only this bobbin's slice. Items
        ' 11..15 in the example become 1..5.
        For ii = iFirst To iLast
            'acquire in objSource
            objSource.GetItem(ii)
            objTarget.AddItem(ii - iFirst + 1, objSource.CurrentItem.Y)


            ' Values go down column iCol from the caller's starting row. iRow is ByVal, so
            ' advancing it here never moves the caller's row. The column receives iTest value rows
            ' followed by six statistic rows, iTest+6 rows in all.
            dDataArray(iRow, iCol) = Format(objSource.CurrentItem.Y, "#0.00")
            iRow = iRow + 1
        Next

        'the rest are min, avg., max, CV, Q95 and Q99
        '-----------------------------------------
        dDataArray(iRow, iCol) = Format(objTarget.YMin, "#0.00")
        ' The statistics follow directly below the last raw value, in the fixed order min, mean,
        ' max, CV, Q95, Q99.
        iRow = iRow + 1

        dDataArray(iRow, iCol) = Format(objTarget.YMedio, "#0.00")
        iRow = iRow + 1

        dDataArray(iRow, iCol) = Format(objTarget.YMax, "#0.00")
        iRow = iRow + 1

        dDataArray(iRow, iCol) = Format(objTarget.CV, "#0.00")
        iRow = iRow + 1

        dDataArray(iRow, iCol) = Format(objTarget.Q95, "#0.00")
        iRow = iRow + 1

        ' With iTest=5 and a start row of 1, the values fill rows 1..5 and the statistics fill
        ' rows 6..11, with Q99 on row 11.
        dDataArray(iRow, iCol) = Format(objTarget.Q99, "#0.00")

    End Sub
    '----------------------------------
    ' PRINT videate BOBINE 
    ' crea un array 20 elementi x 24 righe
    ' colonna x nr bob x tutti i test
    '----------------------------------
    Private Sub ComputeBobReport()
        '----------------------------------
        Dim ii, iii, iCurrBobRow, iBobRow As Integer
        ' Slots 0..18 hold the current bobbin's statistics for each of the 19 measured quantities.
        ' Slot 0 is the time in seconds, and slot k is later read through iParamNdx.
        Dim MyMedio(20), MyMin(20), MyMax(20), MycV(20), MyQ95(20), MyQ99(20) As Double
        Dim iPar As Integer

        ' Each set collects one database column for the bobbin being processed. The sets are
        ' cleared again after every bobbin, so their statistics never mix data from two bobbins.
        Dim objEnergy, objForce, objPercent, objMetri, objCNCM, _
            objPWDF, objPWDE, objPWDEMM, _
            objSECMF, objSECME, objSECMEMM, _
            objYoung, objINI1, objINI2, _
            objElongF, objElongFMM, objForceE As New clsPoints

        Dim objEnergy1, objForce1 As New clsPoints

        Dim strMacchina As String

        ' iBobCount comes from TESTNUM, and dDataArray and the page counts are sized from it, not
        ' from the number of rows the query returns.
        iBobCount = objJob.TESTNUM
        iParamCount = 0

        'Real parameters on Display
        For ii = 1 To 30
            ' Entries from earlier calls are cleared, so a case below that sets no index (the
            ' limit values) leaves iParamNdx at 0. Those parameters therefore read slot 0.
            iParamName(ii) = ""
            iParamUdm(ii) = ""
            iParamNdx(ii) = 0
        Next

        ' Only ON items are counted, so iParamCount is the position of the next shown parameter.
        ' Items 8..13 are always skipped, which leaves at most 19 parameters.
        For ii = 1 To 25
            Dim title As String
            If ii >= 8 And ii <= 13 Then
                ' Skip parameter
            Else
                objDisplayResults.GetItem(ii)
                'Reads only if parameter is turned ON
                If objDisplayResults.DisplayResItem.ItemValue = 1 Then
                    iParamCount = iParamCount + 1
                    title = objDisplayResults.DisplayResItem.ItemDesc

                    ' Matching is on the exact description text. A description with no Case still
                    ' raises iParamCount, but its name and unit stay empty and its index stays 0.
                    Select Case title
                        Case "B.Tenacity RKM"
                            iParamName(iParamCount) = "TEN"
                            iParamUdm(iParamCount) = "[RKM]"
                            iParamNdx(iParamCount) = 1
                        Case "B.Tenacity"
                            iParamName(iParamCount) = "TEN"
                            ' Units are looked up from the job's chosen tenacity, force or
                            ' elongation unit, so the headings follow the same units the values
                            ' are converted into below.
                            iParamUdm(iParamCount) = "[" & udmTDesc(objJob.MTENACITYUNIT) & "]"
                            iParamNdx(iParamCount) = 2
                        Case "B.Force"
                            iParamName(iParamCount) = ObjGlobalization.GetMessage("RPForce", "").ToString.ToUpper
                            iParamUdm(iParamCount) = "[" & udmFDesc(objJob.MFORCEUNIT) & "]"
                            iParamNdx(iParamCount) = 3
                        Case "B.Elongation"
                            ' Substring(0, 6) throws if the localized message is shorter than six
                            ' characters.
                            iParamName(iParamCount) = ObjGlobalization.GetMessage("RPElong", "").ToString.ToUpper.Substring(0, 6)
                            iParamUdm(iParamCount) = "[" & udmEDesc(objJob.MELONGATIONUNIT) & "]"
                            iParamNdx(iParamCount) = 4
                        Case "B.Work done"
                            iParamName(iParamCount) = ObjGlobalization.GetMessage("RPWork", "").ToString.ToUpper.Substring(0, 6)
                            iParamUdm(iParamCount) = "[" & udmFDesc(objJob.MFORCEUNIT) & "*" & udmEDesc(objJob.MELONGATIONUNIT) & "]"
                            iParamNdx(iParamCount) = 6
                        Case "B.Time"
                            iParamName(iParamCount) = ObjGlobalization.GetMessage("RPTime", "").ToString.ToUpper
                            iParamUdm(iParamCount) = "[sec]"
                            iParamNdx(iParamCount) = 0
                        Case "Limit values - Force"
                            iParamName(iParamCount) = "L " & ObjGlobalization.GetMessage("RPForce", "").ToString.ToUpper
                            iParamUdm(iParamCount) = "[" & udmFDesc(objJob.MFORCEUNIT) & "]"
                        Case "Limit values - Elongation"
                            iParamName(iParamCount) = "L " & ObjGlobalization.GetMessage("RPElong", "").ToString.ToUpper.Substring(0, 6)
                            iParamUdm(iParamCount) = "[" & udmEDesc(objJob.MELONGATIONUNIT) & "]"
                        Case "Partial work done - Force"
                            iParamName(iParamCount) = "PWD - F"
                            iParamUdm(iParamCount) = "[" & udmFDesc(objJob.MFORCEUNIT) & "*" & udmEDesc(objJob.MELONGATIONUNIT) & "]"
                            iParamNdx(iParamCount) = 7
                        Case "Partial work done - Elongation"
                            iParamName(iParamCount) = "PWD - E"
                            iParamUdm(iParamCount) = "[" & udmFDesc(objJob.MFORCEUNIT) & "*" & udmEDesc(objJob.MELONGATIONUNIT) & "]"
                            iParamNdx(iParamCount) = 8
                        Case "Secant Modulus - Force"
                            iParamName(iParamCount) = "SECM F"
                            iParamUdm(iParamCount) = "[cN/Tex?]"
                            iParamNdx(iParamCount) = 10
                        Case "Secant Modulus - Elongation"
                            iParamName(iParamCount) = "SECM E"
                            iParamUdm(iParamCount) = "[cN/Tex?]"
                            iParamNdx(iParamCount) = 11
                        Case "Young's Modulus"
                            iParamName(iParamCount) = "YOUNG"
                            iParamUdm(iParamCount) = "[cN/Tex]"
                            iParamNdx(iParamCount) = 13
                        Case "Initial Modulus I"
                            iParamName(iParamCount) = "INI 1"
                            iParamUdm(iParamCount) = "[cN/Tex]"
                            iParamNdx(iParamCount) = 14
                        Case "Initial Modulus II"
                            iParamName(iParamCount) = "INI 2"
                            iParamUdm(iParamCount) = "[cN/Tex]"
                            iParamNdx(iParamCount) = 15
                        Case "Elongation at force"
                            iParamName(iParamCount) = "El@F"
                            iParamUdm(iParamCount) = "[" & udmEDesc(objJob.MELONGATIONUNIT) & "]"
                            iParamNdx(iParamCount) = 17
                        Case "Force at elongation"
                            iParamName(iParamCount) = "F@El"
                            iParamUdm(iParamCount) = "[" & udmFDesc(objJob.MFORCEUNIT) & "]"
                            iParamNdx(iParamCount) = 18
                    End Select

                End If

            End If
        Next
        '      numero di bobine / 24, arrotondato per eccesso
        If iBobCount Mod 24 = 0 Then
            ' This is the number of bobbins divided by 24, rounded up, because each page holds 24
            ' bobbin rows. For example, 48 bobbins give 2 pages and 50 give 50\24+1 = 3.
            iNeededPagesPerParam = iBobCount / 24
        Else
            iNeededPagesPerParam = (iBobCount \ 24) + 1
        End If
        '      numero di parametri / 2, arrotondato per eccesso
        If iParamCount Mod 2 = 0 Then
            ' Two parameters share a page, so the parameter pairs times the pages per parameter
            ' gives the total. For example, 5 parameters with 3 pages each need 3*3 = 9 pages.
            iNeededPages = (iParamCount / 2) * iNeededPagesPerParam
        Else
            iNeededPages = ((iParamCount \ 2) + 1) * iNeededPagesPerParam
        End If

        'Carica le righe di tutti i Test del Job
        'che verranno usati, riga per riga, x i calcoli
        '--------------------------------------
        Dim TableTest As New DataTable
        ' The ORDER BY keeps each bobbin's tests consecutive. The grouping loop below depends on
        ' that, because it closes a bobbin after every TESTWITHIN rows.
        Dim daTest As New SqlDataAdapter("SELECT * " & _
                            "FROM Test WHERE IdJob=@IdJob ORDER BY TestNum,TestWithin", _
                            MainConnection)
        ' The job id is passed as a command parameter rather than concatenated into the SQL text.
        daTest.SelectCommand.Parameters.AddWithValue("@IdJob", objJob.IDJOB)
        daTest.FillSchema(TableTest, SchemaType.Source)
        daTest.Fill(TableTest)

        'Put values of Testnum
        ReDim dDataArray(iNeededPages * 24, 20)
        ' Each parameter pair owns a block of iNeededPagesPerParam*24 rows, and column 1 of every
        ' block is numbered 1..TESTNUM. Rows past TESTNUM on the last page stay unset.
        For iii = 1 To iParamCount \ 2 + iParamCount Mod 2
            For ii = 1 To iNeededPagesPerParam * 24
                If ii <= objJob.TESTNUM Then
                    ' With 3 pages per parameter, pair 2 starts at row 73, so bobbin 5 of that
                    ' pair sits on row 77.
                    dDataArray((iii - 1) * iNeededPagesPerParam * 24 + ii, 1) = ii.ToString
                End If
            Next
        Next

        ' inizializza il vettore delle tendenze
        For ii = 1 To 20
            MyMedio(ii) = 0.0#
            ' Min starts at MaxValue and max at MinValue so that any real value would replace
            ' them. The slots are overwritten from the point sets before they are read.
            MyMin(ii) = Double.MaxValue
            MyMax(ii) = Double.MinValue
            MycV(ii) = 0.0#
            MyQ95(ii) = 0.0#
            MyQ99(ii) = 0.0#
        Next ii

        Dim MyTestValues(20) As Double

        ' The inline labels do not match what each set receives. The AddItem calls in the loop
        ' show the actual column, so go by those.
        objEnergy.Initialize()      'Time
        objForce.Initialize()       'Tenacity RKM
        objPercent.Initialize()     'Tenacity
        objMetri.Initialize()       'Breaking force
        objCNCM.Initialize()        'Breaking elongation %
        objPWDF.Initialize()        'Breaking elongation MM
        objPWDE.Initialize()        'Work Done
        objPWDEMM.Initialize()      'Partial work done - Force
        objSECMF.Initialize()       'Partial work done - Elongation
        objSECME.Initialize()       'Partial work done - Elongation MM
        objSECMEMM.Initialize()     'Secant modulus - Force
        objYoung.Initialize()       'Secant modulus - Elongation
        objINI1.Initialize()        'Secant modulus - Elongation MM
        objINI2.Initialize()        'Young's Modulus
        objElongF.Initialize()      'Initial Modulus 1
        objElongFMM.Initialize()    'Initial Modulus 2
        objForceE.Initialize()      'Elongation at force
        objEnergy1.Initialize()     'Elongation at force MM
        objForce1.Initialize()      'Force at elongation

        iCurrBobRow = 0
        iBobRow = 0
        Dim iTestProgr As Integer
        strMacchina = ""
        ' Rows are consumed in query order. iCurrBobRow counts all rows of the job, while
        ' iTestProgr restarts at 1 for each bobbin.
        For Each objRow As DataRow In TableTest.Rows

            iCurrBobRow = iCurrBobRow + 1

            iTestProgr = iTestProgr + 1
            ' Milliseconds are divided by 1000 to give seconds. A DBNull in any of these columns
            ' makes CDbl throw, which aborts the whole report.
            objEnergy.AddItem(iTestProgr, CDbl(objRow.Item("BTIME_MS") / 1000))
            objForce.AddItem(iTestProgr, CDbl(objRow.Item("BTENACITY_RKM")))
            ' Tenacity, force and elongation are stored in fixed units (cN/tex, gf, mm) and
            ' converted here to the job's units. The other columns are added unconverted.
            objPercent.AddItem(iTestProgr, CnTenacity(Udm_Tenacity.cNTex, objJob.MTENACITYUNIT, CDbl(objRow.Item("BTENACITY_CNTEX"))))
            objMetri.AddItem(iTestProgr, CnForce(Udm_Force.gf, objJob.MFORCEUNIT, CDbl(objRow.Item("BFORCE_GF"))))
            objCNCM.AddItem(iTestProgr, CDbl(objRow.Item("BELONGATION_PERCENT")))
            objPWDF.AddItem(iTestProgr, CnElongation(Udm_Elongation.mm, objJob.MELONGATIONUNIT, CDbl(objRow.Item("BELONGATION_MM")), 0.0#))
            objPWDE.AddItem(iTestProgr, CDbl(objRow.Item("BWORKDONE_CNCM")))
            objPWDEMM.AddItem(iTestProgr, CDbl(objRow.Item("PARTIALWORKDONEFORCE_CNCM")))
            objSECMF.AddItem(iTestProgr, CDbl(objRow.Item("PARTIALWORKDONEELONGATION_PERCENT")))
            objSECME.AddItem(iTestProgr, CDbl(objRow.Item("PARTIALWORKDONEELONGATION_MM")))
            objSECMEMM.AddItem(iTestProgr, CDbl(objRow.Item("SECANTMODULUSFORCE_CNTEX")))
            objYoung.AddItem(iTestProgr, CDbl(objRow.Item("SECANTMODULUSELONGATION_PERCENT")))
            objINI1.AddItem(iTestProgr, CDbl(objRow.Item("SECANTMODULUSELONGATION_MM")))
            objINI2.AddItem(iTestProgr, CDbl(objRow.Item("YOUNGMODULUS_CNTEX")))
            objElongF.AddItem(iTestProgr, CDbl(objRow.Item("INITIALMODULUS1_CNTEX")))
            objElongFMM.AddItem(iTestProgr, CDbl(objRow.Item("INITIALMODULUS2_CNTEX")))
            objForceE.AddItem(iTestProgr, CDbl(objRow.Item("ELONGATIONATFORCE_PERCENT")))
            objEnergy1.AddItem(iTestProgr, CDbl(objRow.Item("ELONGATIONATFORCE_MM")))
            objForce1.AddItem(iTestProgr, CDbl(objRow.Item("FORCEATELONGATION_GF")))


            'Legge la macchina nella prima riga
            If strMacchina = "" Then
                ' The machine name is read from the first row of each bobbin because strMacchina
                ' is cleared after every bobbin.
                strMacchina = (objRow.Item("MACHINENAME"))
            End If

            ' A bobbin closes after every TESTWITHIN rows, so TESTWITHIN must be nonzero or Mod
            ' throws. Rows of a trailing incomplete group are collected but never written.
            If (iCurrBobRow Mod objJob.TESTWITHIN) = 0 Then

                ' The statistics are copied out before the sets are cleared below. Slot k here is
                ' what a parameter with iParamNdx = k prints.
                MyMedio(0) = objEnergy.YMedio : MyMin(0) = objEnergy.YMin : MyMax(0) = objEnergy.YMax : MycV(0) = objEnergy.CV : MyQ95(0) = objEnergy.Q95 : MyQ99(0) = objEnergy.Q99
                MyMedio(1) = objForce.YMedio : MyMin(1) = objForce.YMin : MyMax(1) = objForce.YMax : MycV(1) = objForce.CV : MyQ95(1) = objForce.Q95 : MyQ99(1) = objForce.Q99
                MyMedio(2) = objPercent.YMedio : MyMin(2) = objPercent.YMin : MyMax(2) = objPercent.YMax : MycV(2) = objPercent.CV : MyQ95(2) = objPercent.Q95 : MyQ99(2) = objPercent.Q99
                MyMedio(3) = objMetri.YMedio : MyMin(3) = objMetri.YMin : MyMax(3) = objMetri.YMax : MycV(3) = objMetri.CV : MyQ95(3) = objMetri.Q95 : MyQ99(3) = objMetri.Q99
                MyMedio(4) = objCNCM.YMedio : MyMin(4) = objCNCM.YMin : MyMax(4) = objCNCM.YMax : MycV(4) = objCNCM.CV : MyQ95(4) = objCNCM.Q95 : MyQ99(4) = objCNCM.Q99
                MyMedio(5) = objPWDF.YMedio : MyMin(5) = objPWDF.YMin : MyMax(5) = objPWDF.YMax : MycV(5) = objPWDF.CV : MyQ95(5) = objPWDF.Q95 : MyQ99(5) = objPWDF.Q99
                MyMedio(6) = objPWDE.YMedio : MyMin(6) = objPWDE.YMin : MyMax(6) = objPWDE.YMax : MycV(6) = objPWDE.CV : MyQ95(6) = objPWDE.Q95 : MyQ99(6) = objPWDE.Q99
                MyMedio(7) = objPWDEMM.YMedio : MyMin(7) = objPWDEMM.YMin : MyMax(7) = objPWDEMM.YMax : MycV(7) = objPWDEMM.CV : MyQ95(7) = objPWDEMM.Q95 : MyQ99(7) = objPWDEMM.Q99
                MyMedio(8) = objSECMF.YMedio : MyMin(8) = objSECMF.YMin : MyMax(8) = objSECMF.YMax : MycV(8) = objSECMF.CV : MyQ95(8) = objSECMF.Q95 : MyQ99(8) = objSECMF.Q99
                MyMedio(9) = objSECME.YMedio : MyMin(9) = objSECME.YMin : MyMax(9) = objSECME.YMax : MycV(9) = objSECME.CV : MyQ95(9) = objSECME.Q95 : MyQ99(9) = objSECME.Q99
                MyMedio(10) = objSECMEMM.YMedio : MyMin(10) = objSECMEMM.YMin : MyMax(10) = objSECMEMM.YMax : MycV(10) = objSECMEMM.CV : MyQ95(10) = objSECMEMM.Q95 : MyQ99(10) = objSECMEMM.Q99
                MyMedio(11) = objYoung.YMedio : MyMin(11) = objYoung.YMin : MyMax(11) = objYoung.YMax : MycV(11) = objYoung.CV : MyQ95(11) = objYoung.Q95 : MyQ99(11) = objYoung.Q99
                MyMedio(12) = objINI1.YMedio : MyMin(12) = objINI1.YMin : MyMax(12) = objINI1.YMax : MycV(12) = objINI1.CV : MyQ95(12) = objINI1.Q95 : MyQ99(12) = objINI1.Q99
                MyMedio(13) = objINI2.YMedio : MyMin(13) = objINI2.YMin : MyMax(13) = objINI2.YMax : MycV(13) = objINI2.CV : MyQ95(13) = objINI2.Q95 : MyQ99(13) = objINI2.Q99
                MyMedio(14) = objElongF.YMedio : MyMin(14) = objElongF.YMin : MyMax(14) = objElongF.YMax : MycV(14) = objElongF.CV : MyQ95(14) = objElongF.Q95 : MyQ99(14) = objElongF.Q99
                MyMedio(15) = objElongFMM.YMedio : MyMin(15) = objElongFMM.YMin : MyMax(15) = objElongFMM.YMax : MycV(15) = objElongFMM.CV : MyQ95(15) = objElongFMM.Q95 : MyQ99(15) = objElongFMM.Q99
                MyMedio(16) = objForceE.YMedio : MyMin(16) = objForceE.YMin : MyMax(16) = objForceE.YMax : MycV(16) = objForceE.CV : MyQ95(16) = objForceE.Q95 : MyQ99(16) = objForceE.Q99
                MyMedio(17) = objEnergy1.YMedio : MyMin(17) = objEnergy1.YMin : MyMax(17) = objEnergy1.YMax : MycV(17) = objEnergy1.CV : MyQ95(17) = objEnergy1.Q95 : MyQ99(17) = objEnergy1.Q99
                MyMedio(18) = objForce1.YMedio : MyMin(18) = objForce1.YMin : MyMax(18) = objForce1.YMax : MycV(18) = objForce1.CV : MyQ95(18) = objForce1.Q95 : MyQ99(18) = objForce1.Q99

                ' iBobRow is the 1-based bobbin number, and it picks the row inside each parameter
                ' pair's block.
                iBobRow = iBobRow + 1

                For iPar = 1 To iParamCount

                    Dim iCnt, iNdx, iCol As Integer
                    ' Odd and even parameters of the same pair share a row. For example, with 3
                    ' pages per parameter, iPar=3 or 4 for bobbin 7 gives row 1*72+7 = 79.
                    iCnt = ((iPar - 1) \ 2) * iNeededPagesPerParam * 24 + iBobRow
                    ' An odd iPar writes columns 5..10 and an even iPar writes columns 11..16,
                    ' which fits within the 20 columns of dDataArray.
                    iCol = 5 + ((iPar - 1) Mod 2) * 6
                    iNdx = iParamNdx(iPar)

                    '--------------------------------------
                    dDataArray(iCnt, 2) = strMacchina

                    ' Columns 2 and 4 repeat the machine name and the mean time, in seconds to
                    ' four decimals, on every pair's row for the bobbin.
                    dDataArray(iCnt, 4) = Format(MyMedio(0), "#0.0000")

                    ' The six columns follow the same min, mean, max, CV, Q95, Q99 order that
                    ' FillPoints uses.
                    dDataArray(iCnt, iCol) = Format(MyMin(iNdx), "#0.00")
                    dDataArray(iCnt, iCol + 1) = Format(MyMedio(iNdx), "#0.00")
                    dDataArray(iCnt, iCol + 2) = Format(MyMax(iNdx), "#0.00")
                    dDataArray(iCnt, iCol + 3) = Format(MycV(iNdx), "#0.00")
                    dDataArray(iCnt, iCol + 4) = Format(MyQ95(iNdx), "#0.00")
                    dDataArray(iCnt, iCol + 5) = Format(MyQ99(iNdx), "#0.00")

                Next

                ' Resetting these for the next bobbin makes its machine name come from its own
                ' first row and its points restart at index 1.
                strMacchina = "" : iTestProgr = 0

                objEnergy.Initialize()
                objForce.Initialize()
                objPercent.Initialize()
                objMetri.Initialize()
                objCNCM.Initialize()
                objPWDF.Initialize()
                objPWDE.Initialize()
                objPWDEMM.Initialize()
                objSECMF.Initialize()
                objSECME.Initialize()
                objSECMEMM.Initialize()
                objYoung.Initialize()
                objINI1.Initialize()
                objINI2.Initialize()
                objElongF.Initialize()
                objElongFMM.Initialize()
                objForceE.Initialize()
                objEnergy1.Initialize()
                objForce1.Initialize()
            End If
        Next


        '--------------------------------
        'Visualizza la Finestra di Stampa a Schermo
        MyPageNumber = 0

        ' The page counter is reset just before the document is attached, so each preview starts
        ' counting from zero. Preview shows the report on screen; Print prints it directly to the
        ' default printer.
        PrintPreviewDialog1.Document = PrintDocument1
        ' A preview leaves Mono's preview controller on the document, so Print sets the standard one.
        If bPrintDirect Then
            PrintDocument1.PrintController = New Printing.StandardPrintController
            PrintDocument1.Print()
        Else
            PrintPreviewDialog1.ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' This event fires before every page, so all pages are landscape in both the preview and
    ''' direct printing.
    ''' </summary>
    Private Sub PrintDocument1_QueryPageSettings(ByVal sender As Object, _
        ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles PrintDocument1.QueryPageSettings
        'turn landscape on
        e.PageSettings.Landscape = True
    End Sub


End Class
