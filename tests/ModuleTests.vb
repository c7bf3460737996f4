<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The rules in TensoModule that the jobs rest on: unit conversions and frame decoding.</summary>
Public Class ModuleTests

    <Fact>
    Public Sub ConvPrepareFillsTheConversionsTheEditorUses()
        ConvPrepare()
        ' 2 kgf × 9.80665 gives 19.6133 N; the last argument of Assert.Equal is the number of
        ' decimal places compared.
        Assert.Equal(19.6133, CnForce(Udm_Force.Kgf, Udm_Force.N, 2), 4)
        Assert.Equal(100.0, CnTenacity(Udm_Tenacity.cNdTex, Udm_Tenacity.cNTex, 10), 6)
        ' 25 mm on an initial length of 500 mm is 25 / 500 × 100 = 5 %.
        Assert.Equal(5.0, CnElongation(Udm_Elongation.mm, Udm_Elongation.perc, 25, 500))
        ' Nm is the inverse of Tex: 1000 / 20 = 50.
        Assert.Equal(50.0, CnTitolo(Udm_Title.Tex, Udm_Title.Nm, 20), 6)
    End Sub

    <Fact>
    Public Sub CountsInTsConvertAsTheirTexEquivalent()
        ConvPrepare()
        Dim tex As Double = CnTitolo(Udm_Title.Ts, Udm_Title.Tex, 2)
        For Each u As Udm_Title In New Udm_Title() {Udm_Title.Nec, Udm_Title.Ug, Udm_Title.Gy}
            ' Each count must agree within 0.1 % whether reached from Ts directly or through its
            ' tex equivalent, and must convert back to about 2 Ts.
            Assert.InRange(CnTitolo(Udm_Title.Ts, u, 2) / CnTitolo(Udm_Title.Tex, u, tex), 0.999, 1.001)
            Assert.InRange(CnTitolo(u, Udm_Title.Ts, CnTitolo(Udm_Title.Tex, u, tex)), 1.998, 2.002)
        Next
    End Sub

    <Fact>
    Public Sub ChecksumSkipsTheCommandByte()
        Dim frame(13) As Byte
        Assert.Equal(CByte(1), Compute_Checksum(frame))
        frame(2) = 200
        Assert.Equal(CByte(1), Compute_Checksum(frame))
        ' Byte 2 stays out of the result; 255 and 1 add to 256, which wraps to 0 in a byte sum, so
        ' the checksum stays 1.
        frame(0) = 255 : frame(13) = 1
        Assert.Equal(CByte(1), Compute_Checksum(frame))
    End Sub

    <Fact>
    Public Sub DecodersReadLittleEndianAndFlagOverflow()
        ' 16 + 39 × 256 = 10000, low byte first. A top byte with its high bit set (128 here, 200
        ' below) gives the -1 flag.
        Assert.Equal(10000, ConvertToInt(16, 39, 0, 0))
        Assert.Equal(-1, ConvertToInt(0, 0, 0, 128))
        ' The first four bytes give 12, and the last two, &H0159 low byte first, give 345
        ' thousandths.
        Assert.Equal(12.345, ConvertToDouble(12, 0, 0, 0, &H59, 1), 6)
        Assert.Equal(-1.0, ConvertToDouble(0, 0, 0, 200, 0, 0))
    End Sub

End Class
