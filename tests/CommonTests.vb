Public Class CommonTests
    <Fact>
    Public Sub Calc_CRC_GivesModbusCrc()
        Common.CRCH = &HFF
        Common.CRCL = &HFF
        For Each b As Byte In New Byte() {1, 3, 0, 0, 0, &HA}
            Common.Calc_CRC(b)
        Next
        Assert.Equal(&HC5, CInt(Common.CRCL))
        Assert.Equal(&HCD, CInt(Common.CRCH))
    End Sub
End Class
