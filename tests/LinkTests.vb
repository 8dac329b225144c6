<Collection("Module")>
Public Class LinkTests
    Private ReadOnly Sim As SimModule

    Public Sub New(ByVal sim As SimModule)
        Me.Sim = sim
    End Sub

    <Fact>
    Public Sub ReadWriteDataReadsMonitorBlock()
        Sim.Send("set 134 77")
        Assert.True(Common.ReadWriteData(1, 3, 130, 10))
        Assert.False(Common.ComData_Err)
        Assert.Equal(77US, Common.InData(4))
        Assert.InRange(Common.InData(1), 4000US, 6000US)
    End Sub

    <Fact>
    Public Sub AddressNobodyHasGetsNoAnswer()
        Assert.False(Common.ReadWriteData(9, 3, 130, 10))
        Assert.True(Common.ComData_Err)
    End Sub
End Class
