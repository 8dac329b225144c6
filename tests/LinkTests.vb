''' <summary>
''' Calls Common.ReadWriteData directly, outside the program's cycle. LinkTests does this against
''' the SimModule for a monitor read and for an address that nothing answers. ExchangeTests does it
''' against FakeDevice replies that the SimModule does not give. The tests check the returned
''' Boolean, ComData_Err and the words left in InData.
''' </summary>
<Collection("Module")>
Public Class LinkTests
    Private ReadOnly Sim As SimModule

    Public Sub New(ByVal sim As SimModule)
        Me.Sim = sim
    End Sub

    <Fact>
    Public Sub ReadWriteDataReadsMonitorBlock()
        ' The read starts at 130, so the 77 written to register 134 appears at InData(4).
        ' InData(1), register 131, must fall between 4000 and 6000.
        Sim.Send("set 134 77")
        Assert.True(Common.ReadWriteData(1, 3, 130, 10))
        Assert.False(Common.ComData_Err)
        Assert.Equal(77US, Common.InData(4))
        Assert.InRange(Common.InData(1), 4000US, 6000US)
    End Sub

    <Fact>
    Public Sub AddressNobodyHasGetsNoAnswer()
        ' Nothing answers at address 9, so the call returns False and ComData_Err is set.
        Assert.False(Common.ReadWriteData(9, 3, 130, 10))
        Assert.True(Common.ComData_Err)
    End Sub
End Class

''' <summary>Replies of a device that the module's stand-in does not give: coil reads and a chunk that never comes through.</summary>
Public Class ExchangeTests
    <Fact>
    Public Sub CoilReadPacksEveryDataByte()
        ' The reply depends on the requested count in r(5): 20 coils get 3 data bytes and 5 coils
        ' get 1. Bytes are packed two to a word, high first, with an odd last byte in the high
        ' half: A5 5A give A55A, 0F gives 0F00 and 15 gives 1500.
        Using dev As New FakeDevice(Function(r) If(r(5) = 20, FakeDevice.Frame(1, 1, 3, &HA5, &H5A, &HF), FakeDevice.Frame(1, 1, 1, &H15)))
            Assert.True(Common.ReadWriteData(1, 1, 0, 20))
            Assert.Equal({&HA55AUS, &HF00US}, Common.InData.Take(2).ToArray())
            Assert.True(Common.ReadWriteData(1, 1, 0, 5))
            Assert.Equal(&H1500US, Common.InData(0))
        End Using
    End Sub

    <Fact>
    Public Sub ReadFailsWhenAnEarlyChunkNeverComesThrough()
        Dim asked As New List(Of Integer)
        ' Every request's start address is recorded. A reply to a chunk starting at 0 has its last
        ' CRC byte inverted.
        Using dev As New FakeDevice(Function(r)
                                        asked.Add(r(2) * 256 + r(3))
                                        Dim data = Enumerable.Repeat(CByte(7), r(5) * 2)
                                        Dim reply = FakeDevice.Frame({CByte(1), CByte(3), CByte(r(5) * 2)}.Concat(data).ToArray())
                                        If r(3) = 0 Then reply(reply.Length - 1) = CByte(reply(reply.Length - 1) Xor &HFF)
                                        Return reply
                                    End Function)
            ' Reading 130 registers must fail after asking for address 0 three times, never moving
            ' on to a later chunk.
            Assert.False(Global.HP16S100.ReadWriteData(1, 3, 0, 130))
            Assert.True(Common.ComData_Err)
            Assert.Equal({0, 0, 0}, asked.ToArray())
        End Using
        ' The error flag is reset so later tests do not start with it set.
        Common.ComData_Err = False
    End Sub
End Class
