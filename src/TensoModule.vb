' Holds the program-wide shared state (parameter, job, program, machine and log objects, the SQL
' connection, the serial port and its byte queues) and the helpers that work on it. Conversion
' between force, elongation, tenacity and yarn-count units is table driven: ConvPrepare fills the
' udm matrices, with the source unit as row and the target unit as column, and CnForce,
' CnTenacity, CnElongation and CnTitolo multiply by the factor stored for a pair. ConvPrepare must
' therefore run before any conversion, since until then every matrix cell is 0. The byte helpers
' rebuild little-endian integers and decimals from received frames and compute a frame checksum.
' OpenMainConnection must succeed before ClearTempTables, which runs its statements on
' MainConnection.
Option Explicit On
Module TensoModule
    Public tbLang As New DataTable
    '    Main Params class
    Public objParam As New clsParametri
    Public ObjGlobalization As New clsGlobalization
    '    Progr.Attivo Job class
    Public objJob As New clsJob
    Public objProgram As New clsProgram
    Public objMachines As New clsMachineName
    Public objLog As New clsLog
    ''' <summary>
    ''' Shared by every database helper here: OpenMainConnection sets its connection string and
    ''' opens it, CloseMainConnection closes it, and ClearTempTables runs its commands on it.
    ''' </summary>
    Public MainConnection As New SqlClient.SqlConnection
#Region "TRANSFORM DECLARATIONS"
    'udmF(from, into) from Force look for into value 
    'array is filled in ConvPrepare and read inside
    'cnForce function
    Public udmF(4, 4) As Double
    ''' <summary>
    ''' Indexed by Udm_Elongation values; ConvPrepare fills only indices 0 to 3, one per member.
    ''' </summary>
    Public udmE(4, 4) As Double
    ''' <summary>
    ''' Indices 0 to 3 match the four Udm_Tenacity members.
    ''' </summary>
    Public udmT(3, 3) As Double
    ''' <summary>
    ''' ConvPrepare fills indices 0 to 9, one per Udm_Title member; CnTitolo multiplies by
    ''' udmTit(from, into).
    ''' </summary>
    Public udmTit(10, 10) As Double
    ''' <summary>
    ''' When udmTit's product must be turned into its reciprocal, the flag is True. ConvPrepare sets
    ''' it only for pairs that cross between {Nm, Nec, Nel, Nw} and {Tex, dTex, Den, Ts, Ug, Gy}.
    ''' </summary>
    Public udmTitInv(10, 10) As Boolean
    Public udmPDesc() As String = {"cN"}
    ''' <summary>
    ''' Each description array lists its labels in the same order as the matching enum, so an enum
    ''' value can index its own label.
    ''' </summary>
    Public udmFDesc() As String = {"N", "cN", "Kgf", "gf", "lbf"}
    Public udmTDesc() As String = {"cn/Tex", "cN/dTex", "gr/Den", "RKM"}
    Public udmEDesc() As String = {"% mm", "% inch", "mm", "inch"}
    Public udmTitDesc() As String = {"Tex", "dTex", "Den", "Nm", "Nec", "Nel", "New", "Ts", "ug/inch", "grains/yd"}
#End Region

#Region " ENUMERATIONS "
    ''' <summary>
    ''' The member order gives each unit its matrix index (N = 0 to lbf = 4). Reordering or
    ''' inserting members would misalign udmF and udmFDesc.
    ''' </summary>
    Public Enum Udm_Force
        N
        cN
        Kgf
        gf
        lbf
    End Enum
    ''' <summary>
    ''' perc and perc1 are the two percent forms, and mm and inch the absolute lengths, matching the
    ''' labels in udmEDesc. CnElongation and CnMoreValue branch on this grouping.
    ''' </summary>
    Public Enum Udm_Elongation
        perc
        perc1
        mm
        inch
    End Enum
    Public Enum Udm_PreTension
        cN
    End Enum
    Public Enum Udm_Tenacity
        cNTex
        cNdTex
        grDen
        RKM
    End Enum
    ''' <summary>
    ''' The order must stay in step with udmTitDesc and with the rows and columns ConvPrepare fills
    ''' in udmTit and udmTitInv.
    ''' </summary>
    Public Enum Udm_Title
        Tex
        dTex
        Den
        Nm
        Nec
        Nel
        Nw
        Ts
        Ug
        Gy
    End Enum
    Public Enum IconType
        iError
        iInfo
        iQuestion
        iWarning
        iExit
    End Enum
    ''' <summary>
    ''' The values are explicit, so they stay fixed even if members are reordered.
    ''' </summary>
    Public Enum E_RunningMode
        FORNEW_RESULTS = 0
        FORNEW_PROGRAM = 1
        FORREPEAT_PROGRAM = 2
        FORREPEAT_TEST = 3
    End Enum
    ''' <summary>
    ''' Numbering starts at 1, so a zero value matches neither status.
    ''' </summary>
    Public Enum E_JobStatus
        JOB_PENDING = 1
        JOB_EXECUTING = 2
    End Enum
#End Region
#Region "   VARIABLES"
    'delimiter between decimals and digits. pc system dependant was ','
    Public Const PRJ_PREF = "TT"
    Public DecimalSep As String = ""
    ''' <summary>
    ''' path dove si trova il template di default per i testi
    ''' </summary>
    Public TextFilePath As String
    Public MsgsFilePath As String
    Public ProgramName As String
    Public MachineName As String
    Public ThatJob As Integer
    'pattern to be used in fillbatchcombobox
    Public Const MNAME = "Machine name"
    Public bCommBusy As Boolean = False
    Public giOutMessage As Integer
    'what to do: 0=startjob,1=clproglist add,2=prgresume
    Public gWhatToDo As Integer
    Public gbFormExited As Boolean = False
    'cell write window 1 to write
    Public Const WRITE_SEGMENT = 0
    Public Const K65 As Integer = 65536
    ''' <summary>
    ''' 256 is the byte base used by ConvertToInt and ConvertToDouble to combine bytes, and the
    ''' modulus in Compute_Checksum.
    ''' </summary>
    Public Const K256 As Integer = 256
    'cell read window 0 to read
    Public Const READ_SEGMENT = 0
    Public Const IsDebug = True
    Public Const ISCL = 0
    Public Const IST1 = 1
    Public Const IST2 = 2
    Public Const IST3 = 3
    Public Const IST4 = 4
    Public Const ISTP = 5
    Public Const CELL_FORCE = 65
    ''' <summary>
    ''' Each of these statistic arrays has 21 slots (indices 0 to 20). InitgVal resets all four
    ''' together.
    ''' </summary>
    Public gValMin(20) As Double
    Public gValAve(20) As Double
    Public gTotAve(20) As Double
    Public gValMax(20) As Double
    Public gComputeCV As Integer
    Public ShowSecondTab As Boolean
    ''' <summary>
    ''' FlushPortQueue drains gBigQueue by dequeuing until its Count reaches zero.
    ''' </summary>
    Public gLittleQueue As New clsTTSByteQueue
    Public gBigQueue As New clsTTSByteArrQueue
    'serial port connected
    Public WithEvents gSerialPort As New clsTTSComm
    Public Const STEP_SIZE As Double = 0.00125
    Public NextJobToRun As Integer
    Public QueueLen As Integer
    ''' <summary>
    ''' Used for mm-to-inch in udmE and CnMoreValue. The inch-to-mm factor 25.641 is its reciprocal
    ''' (1 / 0.039 ≈ 25.641), so a round trip returns about the starting value.
    ''' </summary>
    Public Const MMTOINCH As Double = 0.039
#End Region
    ''' <summary>
    ''' Returns 0 for any text IsNumeric rejects. Decimal text is rounded by CInt to the nearest
    ''' even integer ("2.5" gives 2), and numeric text outside Integer range still throws
    ''' OverflowException from CInt.
    ''' </summary>
    Public Function ToInteger(ByVal s As String) As Integer
        ToInteger = 0
        If IsNumeric(s) Then
            ToInteger = CInt(s)
        End If
    End Function
    ''' <summary>
    ''' Busy-waits while pumping window messages, so the UI and other event handlers keep running
    ''' and can re-enter code during the wait. Zero or negative seconds return at once.
    ''' </summary>
    Public Sub Wait(ByVal HowManySeconds As Integer)
        Dim s As Stopwatch = New Stopwatch
        ' Convert to milliseconds.
        HowManySeconds = HowManySeconds * 1000

        s.Start()
        Do While s.ElapsedMilliseconds < HowManySeconds
            System.Windows.Forms.Application.DoEvents()
        Loop
        s.Stop()
    End Sub
    ''' <summary>
    ''' Setting ConnectionString on an already open SqlConnection throws, so this must be called
    ''' only while MainConnection is closed. A SqlException is passed on to the caller, and other
    ''' exception types propagate uncaught.
    ''' </summary>
    Public Sub OpenMainConnection(ByVal sConn As String)
        MainConnection.ConnectionString = sConn
        Try
            MainConnection.Open()
        Catch sqlExep As SqlClient.SqlException
            Throw sqlExep
        End Try
    End Sub
    Public Sub CloseMainConnection()
        MainConnection.Close()
    End Sub
    ''' <summary>
    ''' Sums bytes 0 and 1 and bytes 3 to 13, leaving out index 2, then adds 1 and keeps the low 8
    ''' bits. The array needs at least 14 bytes. Example: fourteen bytes all equal to 1 sum to 2 +
    ''' 11 = 13, so the result is 14.
    ''' </summary>
    Public Function Compute_Checksum(ByVal bb() As Byte) As Byte
        Dim i As Integer
        Dim j As Integer
        j = 0
        For i = 0 To 1
            j = j + bb(i)
        Next i
        For i = 3 To 13
            j = j + bb(i)
        Next i
        ' The Integer sum of at most 13 bytes cannot overflow, and Mod 256 keeps the value within
        ' Byte range before CType.
        j = (j + 1) Mod K256
        Compute_Checksum = CType(j, Byte)
    End Function
    ''' <summary>
    ''' Little-endian: b1 is the least significant byte. (1,0,0,0) gives 1 and (0,1,0,0) gives 256.
    ''' With b4 of 128 or more the product exceeds Integer range, and under VB's default overflow
    ''' checking this is caught and -1 is returned. Since no other result is negative, -1 marks
    ''' failure.
    ''' </summary>
    Public Function ConvertToInt(ByVal b1 As Byte, ByVal b2 As Byte, ByVal b3 As Byte, ByVal b4 As Byte) As Integer
        Dim iReturn As Integer = 0
        Try
            iReturn = ((((b4 * K256) + b3) * K256 + b2) * K256 + b1)
        Catch oEx As Exception
            iReturn = -1
        End Try
        Return iReturn
    End Function
    Public Function ConvertToDouble(ByVal b1 As Byte, ByVal b2 As Byte, ByVal b3 As Byte, ByVal b4 As Byte, ByVal b5 As Byte, ByVal b6 As Byte) As Double
        '-----------------------------------------------------------
        'converts 4 integer bytes and 2 fraction bytes to 1 double value
        'input: 6 bytes
        'output: 1 double value, -1 on error
        '-----------------------------------------------------------
        Dim dReturn As Double
        Dim iIntegerPart As Integer
        Dim iFraction As Integer

        dReturn = 0.0

        Try
            ' The integer part is built from b1 to b4 exactly as in ConvertToInt.
            iIntegerPart = (((b4 * K256 + b3) * K256 + b2) * K256 + b1)
            ' The fraction is a 16-bit little-endian value from b5 (low) and b6 (high), from 0 to
            ' 65535.
            iFraction = (b6 * K256 + b5)
            Dim iFractLen As String = iFraction.ToString.Trim
            ' The divisor is 10 raised to the number of decimal digits in the fraction. For
            ' example, 25 has two digits, so it is divided by 100. With an integer part of 3 the
            ' result is 3.25, and a fraction of 0 ("0", one digit) adds nothing.
            Dim i As Integer = CInt(Math.Pow(10, CDbl(iFractLen.Length)))
            dReturn = iIntegerPart + CDbl(iFraction / i)
        Catch eEx As Exception
            ' Any failure, including overflow of the integer part when b4 is 128 or more, yields
            ' -1.0.
            dReturn = -1.0
        End Try

        Return dReturn
    End Function
    ''' <summary>
    ''' Same units return the value untouched. Otherwise the value is multiplied by udmF(from,
    ''' into). For example, 2 Kgf to N gives 2 × 9.80665 = 19.6133. Before ConvPrepare has run,
    ''' every cross-unit result is 0.
    ''' </summary>
    Public Function CnForce(ByVal fFrom As Udm_Force, ByVal fInto As Udm_Force, ByVal fValue As Double) As Double
        If fFrom = fInto Then
            Return fValue
        End If
        Return fValue * udmF(fFrom, fInto)
    End Function
    ''' <summary>
    ''' Works like CnForce on udmT. For example, 3 cN/dTex to cN/Tex gives 3 × 10 = 30.
    ''' </summary>
    Public Function CnTenacity(ByVal tFrom As Udm_Tenacity, ByVal tInto As Udm_Tenacity, ByVal tValue As Double) As Double
        If tFrom = tInto Then
            Return tValue
        End If
        Return tValue * udmT(tFrom, tInto)
    End Function
    ''' <summary>
    ''' eStartValue is only used when turning an absolute length (mm or inch) into a percentage.
    ''' Every other pair is a plain multiply by udmE, where percent-to-length factors are 0.
    ''' </summary>
    Public Function CnElongation(ByVal eFrom As Udm_Elongation, ByVal eInto As Udm_Elongation, ByVal eValue As Double, ByVal eStartValue As Double) As Double
        Dim rValue As Double = eValue
        If eFrom = eInto Then
            Return rValue
        End If
        If eFrom = Udm_Elongation.mm Or eFrom = Udm_Elongation.inch Then
            'need the start elong
            If eInto = Udm_Elongation.perc Or eInto = Udm_Elongation.perc1 Then
                If eStartValue <> 0 Then
                    ' The added length over the start length, as a percentage: (7 + 200) / 200 ×
                    ' 100 - 100 = 3.5. With a start of 0 this branch is skipped and the value
                    ' stays unconverted, though it is still rounded below.
                    rValue = (eValue + eStartValue) / eStartValue * 100 - 100
                End If
            Else
                rValue = eValue * udmE(eFrom, eInto)
            End If
        Else
            rValue = eValue * udmE(eFrom, eInto)
        End If
        ' mm and perc are rounded to whole numbers and inch and perc1 to one decimal. Math.Round's
        ' default rounds halves to even, so the 3.5 above becomes 4 as perc and stays 3.5 as
        ' perc1, while 100 mm to inch gives 3.9.
        If eInto = Udm_Elongation.mm Or eInto = Udm_Elongation.perc Then
            rValue = Math.Round(rValue)
        Else
            rValue = Math.Round(rValue, 1)
        End If
        Return rValue
    End Function
    ''' <summary>
    ''' Seconds since dStart, an earlier DateAndTime.Timer reading. Timer starts again from 0 at
    ''' midnight, so the difference is taken modulo a day.
    ''' </summary>
    Public Function ElapsedSince(ByVal dStart As Double) As Double
        ' Example: a start of 86390 s read 15 s before a reading of 5 s gives (5 - 86390 + 86400)
        ' Mod 86400 = 15. Intervals of a day or longer wrap around.
        Return (DateAndTime.Timer - dStart + 86400) Mod 86400
    End Function
    ''' <summary>
    ''' Multiplies by udmTit(from, into), then inverts when udmTitInv flags the pair. The diagonal
    ''' flags are False, so equal units return the input unchanged. A zero input on an inverted pair
    ''' gives Double infinity rather than an exception.
    ''' </summary>
    Public Function CnTitolo(ByVal tFrom As Udm_Title, ByVal tInto As Udm_Title, ByVal tValue As Double) As Double
        Dim rValue As Double = 0
        If tFrom <> tInto Then
            rValue = tValue * udmTit(tFrom, tInto)

        Else
            rValue = tValue
        End If
        If udmTitInv(tFrom, tInto) Then
            rValue = 1 / rValue
        End If
        Return rValue
    End Function
    ''' <summary>
    ''' Treats perc1 like inch and perc like mm. It scales between the two groups with 25.641 or
    ''' MMTOINCH and returns the value unchanged within a group. For example, 10 inch to mm gives
    ''' 256.41. An enum value outside the listed members leaves the result at 0.
    ''' </summary>
    Public Function CnMoreValue(ByVal eFrom As Udm_Elongation, ByVal eInto As Udm_Elongation, ByVal eValue As Double) As Double
        Dim rValue As Double = 0
        Select Case eFrom
            Case Udm_Elongation.perc1, Udm_Elongation.inch
                Select Case eInto
                    Case Udm_Elongation.mm, Udm_Elongation.perc
                        rValue = 25.641 * eValue
                    Case Udm_Elongation.perc1, Udm_Elongation.inch
                        rValue = eValue
                End Select
            Case Udm_Elongation.mm, Udm_Elongation.perc
                Select Case eInto
                    Case Udm_Elongation.inch, Udm_Elongation.perc1
                        rValue = MMTOINCH * eValue
                    Case Udm_Elongation.mm, Udm_Elongation.perc
                        rValue = eValue
                End Select

        End Select
        Return rValue
    End Function
    ''' <summary>
    ''' Discards queued frames until gBigQueue reports none. DoEvents in each pass lets other
    ''' handlers run, and anything they enqueue before the next Count check is discarded too.
    ''' </summary>
    Public Sub FlushPortQueue()
        Dim i As Byte()
        ReDim i(13)
        ' Each array returned by ConDequeue replaces i and is not used further, so the loop only
        ' empties the queue.
        While gBigQueue.Count > 0
            i = gBigQueue.ConDequeue.bArray
            Application.DoEvents()
        End While

    End Sub
    ''' <summary>
    ''' Fills every conversion matrix, row = source unit and column = target unit, and must run
    ''' before any Cn* conversion. Calling it again rewrites the same constants.
    ''' </summary>
    Public Sub ConvPrepare()
        udmF(Udm_Force.N, Udm_Force.N) = 1
        udmF(Udm_Force.N, Udm_Force.cN) = 100
        udmF(Udm_Force.N, Udm_Force.Kgf) = 0.10197
        udmF(Udm_Force.N, Udm_Force.gf) = 101.97
        udmF(Udm_Force.N, Udm_Force.lbf) = 0.2248

        udmF(Udm_Force.cN, Udm_Force.N) = 0.01
        udmF(Udm_Force.cN, Udm_Force.cN) = 1
        udmF(Udm_Force.cN, Udm_Force.Kgf) = 0.0010197
        udmF(Udm_Force.cN, Udm_Force.gf) = 1.0197
        udmF(Udm_Force.cN, Udm_Force.lbf) = 0.002248

        ' For example, 1 Kgf is 9.80665 N, the reverse of the N-to-Kgf factor 0.10197 (1 / 9.80665
        ' ≈ 0.10197).
        udmF(Udm_Force.Kgf, Udm_Force.N) = 9.80665
        udmF(Udm_Force.Kgf, Udm_Force.cN) = 980.665
        udmF(Udm_Force.Kgf, Udm_Force.Kgf) = 1
        udmF(Udm_Force.Kgf, Udm_Force.gf) = 1000
        udmF(Udm_Force.Kgf, Udm_Force.lbf) = 2.204

        udmF(Udm_Force.gf, Udm_Force.N) = 0.00980665
        udmF(Udm_Force.gf, Udm_Force.cN) = 0.980665
        udmF(Udm_Force.gf, Udm_Force.Kgf) = 0.001
        udmF(Udm_Force.gf, Udm_Force.gf) = 1
        udmF(Udm_Force.gf, Udm_Force.lbf) = 0.002204

        udmF(Udm_Force.lbf, Udm_Force.N) = 4.448222
        udmF(Udm_Force.lbf, Udm_Force.cN) = 444.822
        udmF(Udm_Force.lbf, Udm_Force.Kgf) = 0.4536
        udmF(Udm_Force.lbf, Udm_Force.gf) = 453.6
        udmF(Udm_Force.lbf, Udm_Force.lbf) = 1
        'elongation matrix
        udmE(Udm_Elongation.perc, Udm_Elongation.perc) = 1
        udmE(Udm_Elongation.perc, Udm_Elongation.perc1) = 1
        ' Factors between percent and absolute lengths are 0. CnElongation handles
        ' length-to-percent itself with the start value, and percent-to-length conversions
        ' therefore come out as 0.
        udmE(Udm_Elongation.perc, Udm_Elongation.mm) = 0
        udmE(Udm_Elongation.perc, Udm_Elongation.inch) = 0

        udmE(Udm_Elongation.perc1, Udm_Elongation.perc) = 1
        udmE(Udm_Elongation.perc1, Udm_Elongation.perc1) = 1
        udmE(Udm_Elongation.perc1, Udm_Elongation.mm) = 0
        udmE(Udm_Elongation.perc1, Udm_Elongation.inch) = 0

        udmE(Udm_Elongation.mm, Udm_Elongation.perc) = 0
        udmE(Udm_Elongation.mm, Udm_Elongation.perc1) = 0
        udmE(Udm_Elongation.mm, Udm_Elongation.mm) = 1
        udmE(Udm_Elongation.mm, Udm_Elongation.inch) = MMTOINCH

        udmE(Udm_Elongation.inch, Udm_Elongation.perc) = 0
        udmE(Udm_Elongation.inch, Udm_Elongation.perc1) = 0
        udmE(Udm_Elongation.inch, Udm_Elongation.mm) = 25.641
        udmE(Udm_Elongation.inch, Udm_Elongation.inch) = 1

        'tenacity matrix
        udmT(Udm_Tenacity.cNTex, Udm_Tenacity.cNTex) = 1
        udmT(Udm_Tenacity.cNTex, Udm_Tenacity.cNdTex) = 0.1
        udmT(Udm_Tenacity.cNTex, Udm_Tenacity.grDen) = 0.1133
        udmT(Udm_Tenacity.cNTex, Udm_Tenacity.RKM) = 1.0197

        udmT(Udm_Tenacity.cNdTex, Udm_Tenacity.cNTex) = 10
        udmT(Udm_Tenacity.cNdTex, Udm_Tenacity.cNdTex) = 1
        udmT(Udm_Tenacity.cNdTex, Udm_Tenacity.grDen) = 1.133
        udmT(Udm_Tenacity.cNdTex, Udm_Tenacity.RKM) = 10.197

        udmT(Udm_Tenacity.grDen, Udm_Tenacity.cNTex) = 8.8348
        udmT(Udm_Tenacity.grDen, Udm_Tenacity.cNdTex) = 0.88348
        udmT(Udm_Tenacity.grDen, Udm_Tenacity.grDen) = 1
        udmT(Udm_Tenacity.grDen, Udm_Tenacity.RKM) = 9

        udmT(Udm_Tenacity.RKM, Udm_Tenacity.cNTex) = 0.98066
        udmT(Udm_Tenacity.RKM, Udm_Tenacity.cNdTex) = 0.098066
        udmT(Udm_Tenacity.RKM, Udm_Tenacity.grDen) = 0.111
        udmT(Udm_Tenacity.RKM, Udm_Tenacity.RKM) = 1

        '        title converter
        udmTit(Udm_Title.Tex, Udm_Title.Tex) = 1
        ' Each unit's block fills its row of factors and the matching row of udmTitInv flags that
        ' CnTitolo applies after multiplying.
        udmTit(Udm_Title.Tex, Udm_Title.dTex) = 10
        udmTit(Udm_Title.Tex, Udm_Title.Den) = 9
        udmTit(Udm_Title.Tex, Udm_Title.Nm) = 0.001
        udmTit(Udm_Title.Tex, Udm_Title.Nec) = 0.001693480101608806
        udmTit(Udm_Title.Tex, Udm_Title.Nel) = 0.0006047777441790142
        udmTit(Udm_Title.Tex, Udm_Title.Nw) = 0.001128923007450892
        udmTit(Udm_Title.Tex, Udm_Title.Ts) = 0.02903
        udmTit(Udm_Title.Tex, Udm_Title.Ug) = 25.4
        udmTit(Udm_Title.Tex, Udm_Title.Gy) = 0.014112334180073384
        udmTitInv(Udm_Title.Tex, Udm_Title.Tex) = False
        udmTitInv(Udm_Title.Tex, Udm_Title.dTex) = False
        udmTitInv(Udm_Title.Tex, Udm_Title.Den) = False
        udmTitInv(Udm_Title.Tex, Udm_Title.Nm) = True
        udmTitInv(Udm_Title.Tex, Udm_Title.Nec) = True
        udmTitInv(Udm_Title.Tex, Udm_Title.Nel) = True
        udmTitInv(Udm_Title.Tex, Udm_Title.Nw) = True
        udmTitInv(Udm_Title.Tex, Udm_Title.Ts) = False
        udmTitInv(Udm_Title.Tex, Udm_Title.Ug) = False
        udmTitInv(Udm_Title.Tex, Udm_Title.Gy) = False

        udmTit(Udm_Title.dTex, Udm_Title.Tex) = 0.1
        udmTit(Udm_Title.dTex, Udm_Title.dTex) = 1
        udmTit(Udm_Title.dTex, Udm_Title.Den) = 0.9
        udmTit(Udm_Title.dTex, Udm_Title.Nm) = 0.0001
        udmTit(Udm_Title.dTex, Udm_Title.Nec) = 0.00016933653943848004
        udmTit(Udm_Title.dTex, Udm_Title.Nel) = 0.00006047777441790142
        udmTit(Udm_Title.dTex, Udm_Title.Nw) = 0.00011289230074508918
        udmTit(Udm_Title.dTex, Udm_Title.Ts) = 0.002903
        udmTit(Udm_Title.dTex, Udm_Title.Ug) = 2.54
        udmTit(Udm_Title.dTex, Udm_Title.Gy) = 0.0014112334180073384
        udmTitInv(Udm_Title.dTex, Udm_Title.Tex) = False
        udmTitInv(Udm_Title.dTex, Udm_Title.dTex) = False
        udmTitInv(Udm_Title.dTex, Udm_Title.Den) = False
        udmTitInv(Udm_Title.dTex, Udm_Title.Nm) = True
        udmTitInv(Udm_Title.dTex, Udm_Title.Nec) = True
        udmTitInv(Udm_Title.dTex, Udm_Title.Nel) = True
        udmTitInv(Udm_Title.dTex, Udm_Title.Nw) = True
        udmTitInv(Udm_Title.dTex, Udm_Title.Ts) = False
        udmTitInv(Udm_Title.dTex, Udm_Title.Ug) = False
        udmTitInv(Udm_Title.dTex, Udm_Title.Gy) = False

        udmTit(Udm_Title.Den, Udm_Title.Tex) = 0.111
        udmTit(Udm_Title.Den, Udm_Title.dTex) = 1.11
        udmTit(Udm_Title.Den, Udm_Title.Den) = 1
        udmTit(Udm_Title.Den, Udm_Title.Nm) = 0.00011111111111111112
        udmTit(Udm_Title.Den, Udm_Title.Nec) = 0.00018815029445521083
        udmTit(Udm_Title.Den, Udm_Title.Nel) = 0.00006719526945303051
        udmTit(Udm_Title.Den, Udm_Title.Nw) = 1.254343163202589E-04
        udmTit(Udm_Title.Den, Udm_Title.Ts) = 0.003225
        udmTit(Udm_Title.Den, Udm_Title.Ug) = 2.82
        udmTit(Udm_Title.Den, Udm_Title.Gy) = 0.0015681354869060686
        udmTitInv(Udm_Title.Den, Udm_Title.Tex) = False
        udmTitInv(Udm_Title.Den, Udm_Title.dTex) = False
        udmTitInv(Udm_Title.Den, Udm_Title.Den) = False
        udmTitInv(Udm_Title.Den, Udm_Title.Nm) = True
        udmTitInv(Udm_Title.Den, Udm_Title.Nec) = True
        udmTitInv(Udm_Title.Den, Udm_Title.Nel) = True
        udmTitInv(Udm_Title.Den, Udm_Title.Nw) = True
        udmTitInv(Udm_Title.Den, Udm_Title.Ts) = False
        udmTitInv(Udm_Title.Den, Udm_Title.Ug) = False
        udmTitInv(Udm_Title.Den, Udm_Title.Gy) = False

        udmTit(Udm_Title.Nm, Udm_Title.Tex) = 0.001
        udmTit(Udm_Title.Nm, Udm_Title.dTex) = 1.0 / 10000.0
        udmTit(Udm_Title.Nm, Udm_Title.Den) = 1.0 / 9000.0
        udmTit(Udm_Title.Nm, Udm_Title.Nm) = 1
        udmTit(Udm_Title.Nm, Udm_Title.Nec) = 0.5906674542232723
        udmTit(Udm_Title.Nm, Udm_Title.Nel) = 1.6528925619834711
        udmTit(Udm_Title.Nm, Udm_Title.Nw) = 8.849557522123894E-01
        udmTit(Udm_Title.Nm, Udm_Title.Ts) = 0.034448310310379274
        udmTit(Udm_Title.Nm, Udm_Title.Ug) = 3.937007874015748E-05
        udmTit(Udm_Title.Nm, Udm_Title.Gy) = 0.07092198581560284
        ' Inversion is set here because this pair crosses groups. For example, 50 Nm to Tex gives
        ' 50 × 0.001 = 0.05, and the flag turns it into 1 / 0.05 = 20.
        udmTitInv(Udm_Title.Nm, Udm_Title.Tex) = True
        udmTitInv(Udm_Title.Nm, Udm_Title.dTex) = True
        udmTitInv(Udm_Title.Nm, Udm_Title.Den) = True
        udmTitInv(Udm_Title.Nm, Udm_Title.Nm) = False
        udmTitInv(Udm_Title.Nm, Udm_Title.Nec) = False
        udmTitInv(Udm_Title.Nm, Udm_Title.Nel) = False
        udmTitInv(Udm_Title.Nm, Udm_Title.Nw) = False
        udmTitInv(Udm_Title.Nm, Udm_Title.Ts) = True
        udmTitInv(Udm_Title.Nm, Udm_Title.Ug) = True
        udmTitInv(Udm_Title.Nm, Udm_Title.Gy) = True

        udmTit(Udm_Title.Nec, Udm_Title.Tex) = 0.001693362526903297
        udmTit(Udm_Title.Nec, Udm_Title.dTex) = 0.00016933625269032973
        udmTit(Udm_Title.Nec, Udm_Title.Den) = 0.00018815100246854114
        udmTit(Udm_Title.Nec, Udm_Title.Nm) = 1.6933
        udmTit(Udm_Title.Nec, Udm_Title.Nec) = 1.0
        udmTit(Udm_Title.Nec, Udm_Title.Nel) = 2.8
        udmTit(Udm_Title.Nec, Udm_Title.Nw) = 1.5
        udmTit(Udm_Title.Nec, Udm_Title.Ts) = 0.05833284722627311
        udmTit(Udm_Title.Nec, Udm_Title.Ug) = 6.666666666666667E-05
        udmTit(Udm_Title.Nec, Udm_Title.Gy) = 0.12004801920768307
        udmTitInv(Udm_Title.Nec, Udm_Title.Tex) = True
        udmTitInv(Udm_Title.Nec, Udm_Title.dTex) = True
        udmTitInv(Udm_Title.Nec, Udm_Title.Den) = True
        udmTitInv(Udm_Title.Nec, Udm_Title.Nm) = False
        udmTitInv(Udm_Title.Nec, Udm_Title.Nec) = False
        udmTitInv(Udm_Title.Nec, Udm_Title.Nel) = False
        udmTitInv(Udm_Title.Nec, Udm_Title.Nw) = False
        udmTitInv(Udm_Title.Nec, Udm_Title.Ts) = True
        udmTitInv(Udm_Title.Nec, Udm_Title.Ug) = True
        udmTitInv(Udm_Title.Nec, Udm_Title.Gy) = True


        udmTit(Udm_Title.Nel, Udm_Title.Tex) = 0.0006047740866399357
        udmTit(Udm_Title.Nel, Udm_Title.dTex) = 0.00006047740866399357
        udmTit(Udm_Title.Nel, Udm_Title.Den) = 6.719707558327061E-05
        udmTit(Udm_Title.Nel, Udm_Title.Nm) = 0.6048
        udmTit(Udm_Title.Nel, Udm_Title.Nec) = 0.3571
        udmTit(Udm_Title.Nel, Udm_Title.Nel) = 1.0
        udmTit(Udm_Title.Nel, Udm_Title.Nw) = 0.5357
        udmTit(Udm_Title.Nel, Udm_Title.Ts) = 0.020833333333333332
        udmTit(Udm_Title.Nel, Udm_Title.Ug) = 2.380952380952381E-05
        udmTit(Udm_Title.Nel, Udm_Title.Gy) = 0.042863266180882986
        udmTitInv(Udm_Title.Nel, Udm_Title.Tex) = True
        udmTitInv(Udm_Title.Nel, Udm_Title.dTex) = True
        udmTitInv(Udm_Title.Nel, Udm_Title.Den) = True
        udmTitInv(Udm_Title.Nel, Udm_Title.Nm) = False
        udmTitInv(Udm_Title.Nel, Udm_Title.Nec) = False
        udmTitInv(Udm_Title.Nel, Udm_Title.Nel) = False
        udmTitInv(Udm_Title.Nel, Udm_Title.Nw) = False
        udmTitInv(Udm_Title.Nel, Udm_Title.Ts) = True
        udmTitInv(Udm_Title.Nel, Udm_Title.Ug) = True
        udmTitInv(Udm_Title.Nel, Udm_Title.Gy) = True

        udmTit(Udm_Title.Nw, Udm_Title.Tex) = 0.0011289102629232003
        udmTit(Udm_Title.Nw, Udm_Title.dTex) = 0.00011289102629232002
        udmTit(Udm_Title.Nw, Udm_Title.Den) = 0.00012543447365813336
        udmTit(Udm_Title.Nw, Udm_Title.Nm) = 1.1289
        udmTit(Udm_Title.Nw, Udm_Title.Nec) = 0.66667
        udmTit(Udm_Title.Nw, Udm_Title.Nel) = 1.866667
        udmTit(Udm_Title.Nw, Udm_Title.Nw) = 1
        udmTit(Udm_Title.Nw, Udm_Title.Ts) = 0.03888886728396262
        udmTit(Udm_Title.Nw, Udm_Title.Ug) = 4.4444444444444447E-05
        udmTit(Udm_Title.Nw, Udm_Title.Gy) = 0.08
        udmTitInv(Udm_Title.Nw, Udm_Title.Tex) = True
        udmTitInv(Udm_Title.Nw, Udm_Title.dTex) = True
        udmTitInv(Udm_Title.Nw, Udm_Title.Den) = True
        udmTitInv(Udm_Title.Nw, Udm_Title.Nm) = False
        udmTitInv(Udm_Title.Nw, Udm_Title.Nec) = False
        udmTitInv(Udm_Title.Nw, Udm_Title.Nel) = False
        udmTitInv(Udm_Title.Nw, Udm_Title.Nw) = False
        udmTitInv(Udm_Title.Nw, Udm_Title.Ts) = True
        udmTitInv(Udm_Title.Nw, Udm_Title.Ug) = True
        udmTitInv(Udm_Title.Nw, Udm_Title.Gy) = True

        udmTit(Udm_Title.Ts, Udm_Title.Tex) = 34.45
        udmTit(Udm_Title.Ts, Udm_Title.dTex) = 344.5
        udmTit(Udm_Title.Ts, Udm_Title.Den) = 310.0
        udmTit(Udm_Title.Ts, Udm_Title.Nm) = 0.03444819164217974
        udmTit(Udm_Title.Ts, Udm_Title.Nec) = 0.05833318750036458
        udmTit(Udm_Title.Ts, Udm_Title.Nel) = 0.020833333333333332
        udmTit(Udm_Title.Ts, Udm_Title.Nw) = 0.03888886728396262
        udmTit(Udm_Title.Ts, Udm_Title.Ts) = 1
        udmTit(Udm_Title.Ts, Udm_Title.Ug) = 875.03
        udmTit(Udm_Title.Ts, Udm_Title.Gy) = 0.48617
        udmTitInv(Udm_Title.Ts, Udm_Title.Tex) = False
        udmTitInv(Udm_Title.Ts, Udm_Title.dTex) = False
        udmTitInv(Udm_Title.Ts, Udm_Title.Den) = False
        udmTitInv(Udm_Title.Ts, Udm_Title.Nm) = True
        udmTitInv(Udm_Title.Ts, Udm_Title.Nec) = True
        udmTitInv(Udm_Title.Ts, Udm_Title.Nel) = True
        udmTitInv(Udm_Title.Ts, Udm_Title.Nw) = True
        udmTitInv(Udm_Title.Ts, Udm_Title.Ts) = False
        udmTitInv(Udm_Title.Ts, Udm_Title.Ug) = False
        udmTitInv(Udm_Title.Ts, Udm_Title.Gy) = False


        udmTit(Udm_Title.Ug, Udm_Title.Tex) = 0.03937007874015748
        udmTit(Udm_Title.Ug, Udm_Title.dTex) = 0.39370078740157477
        udmTit(Udm_Title.Ug, Udm_Title.Den) = 0.3546099290780142
        udmTit(Udm_Title.Ug, Udm_Title.Nm) = 0.00003937007874015748
        udmTit(Udm_Title.Ug, Udm_Title.Nec) = 6.666666666666667E-05
        udmTit(Udm_Title.Ug, Udm_Title.Nel) = 2.380952380952381E-05
        udmTit(Udm_Title.Ug, Udm_Title.Nw) = 4.4444444444444447E-05
        udmTit(Udm_Title.Ug, Udm_Title.Ts) = 0.0011429134
        udmTit(Udm_Title.Ug, Udm_Title.Ug) = 1
        udmTit(Udm_Title.Ug, Udm_Title.Gy) = 0.000555123792605751
        udmTitInv(Udm_Title.Ug, Udm_Title.Tex) = False
        udmTitInv(Udm_Title.Ug, Udm_Title.dTex) = False
        udmTitInv(Udm_Title.Ug, Udm_Title.Den) = False
        udmTitInv(Udm_Title.Ug, Udm_Title.Nm) = True
        udmTitInv(Udm_Title.Ug, Udm_Title.Nec) = True
        udmTitInv(Udm_Title.Ug, Udm_Title.Nel) = True
        udmTitInv(Udm_Title.Ug, Udm_Title.Nw) = True
        udmTitInv(Udm_Title.Ug, Udm_Title.Ts) = False
        udmTitInv(Udm_Title.Ug, Udm_Title.Ug) = False
        udmTitInv(Udm_Title.Ug, Udm_Title.Gy) = False

        udmTit(Udm_Title.Gy, Udm_Title.Tex) = 70.86
        udmTit(Udm_Title.Gy, Udm_Title.dTex) = 708.6
        udmTit(Udm_Title.Gy, Udm_Title.Den) = 637.7
        udmTit(Udm_Title.Gy, Udm_Title.Nm) = 0.07092198581560284
        udmTit(Udm_Title.Gy, Udm_Title.Nec) = 0.12004801920768307
        udmTit(Udm_Title.Gy, Udm_Title.Nel) = 0.042863266180882986
        udmTit(Udm_Title.Gy, Udm_Title.Nw) = 0.08
        udmTit(Udm_Title.Gy, Udm_Title.Ts) = 2.0571
        udmTit(Udm_Title.Gy, Udm_Title.Ug) = 1801.4
        udmTit(Udm_Title.Gy, Udm_Title.Gy) = 1
        udmTitInv(Udm_Title.Gy, Udm_Title.Tex) = False
        udmTitInv(Udm_Title.Gy, Udm_Title.dTex) = False
        udmTitInv(Udm_Title.Gy, Udm_Title.Den) = False
        udmTitInv(Udm_Title.Gy, Udm_Title.Nm) = True
        udmTitInv(Udm_Title.Gy, Udm_Title.Nec) = True
        udmTitInv(Udm_Title.Gy, Udm_Title.Nel) = True
        udmTitInv(Udm_Title.Gy, Udm_Title.Nw) = True
        udmTitInv(Udm_Title.Gy, Udm_Title.Ts) = False
        udmTitInv(Udm_Title.Gy, Udm_Title.Ug) = False
        udmTitInv(Udm_Title.Gy, Udm_Title.Gy) = False

    End Sub
    ''' <summary>
    ''' Sets each minimum to Double.MaxValue and each maximum to Double.MinValue, the most negative
    ''' Double. The first real sample then replaces both in any less-than or greater-than
    ''' comparison. The averages and totals start at 0.
    ''' </summary>
    Public Sub InitgVal()
        Dim i As Integer
        For i = 0 To 20
            gValMin(i) = Double.MaxValue
            gValAve(i) = 0
            gTotAve(i) = 0
            gValMax(i) = Double.MinValue
        Next
    End Sub
    ''' <summary>
    ''' Needs MainConnection open. The three TRUNCATE statements run in sequence on one command and
    ''' remove every row from each table. If one throws, the later tables are left as they were and
    ''' the exception reaches the caller.
    ''' </summary>
    Public Sub ClearTempTables()
        Dim cCommG As New SqlClient.SqlCommand
        With cCommG
            .Connection = MainConnection
            .CommandType = CommandType.Text
            .CommandText = "TRUNCATE TABLE JOBTEMP"
            .ExecuteNonQuery()
            .CommandText = "TRUNCATE TABLE TESTTEMP"
            .ExecuteNonQuery()
            .CommandText = "TRUNCATE TABLE JOBQUEUE"
            .ExecuteNonQuery()
        End With

    End Sub

End Module
