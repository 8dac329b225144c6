''' <summary>
''' Drives a full firmware update through the program's own cycle against the SimModule. The test
''' writes an image to a temporary file, names it in UpDateFileName, raises ReadyUpDate and waits
''' for the flag to clear. It then checks that UpdateSuccess fired, that the only captured message
''' is 升级成功 and that Sim.Flash() equals the image. Two different images are written in turn, and
''' then an empty file must end with 升级失败 and leave the flash as it was. Parity is set to Even
''' first, so the test can see that the port gets the user's setting back, and it is put back to
''' None at the end.
''' </summary>
<Collection("Module")>
Public Class FirmwareTests
    ''' <summary>
    ''' This is the fixture shared by the "Module" collection. Its Flash() returns the bytes written
    ''' to the module's flash, which the test compares with each image.
    ''' </summary>
    Private ReadOnly Sim As SimModule

    Public Sub New(ByVal sim As SimModule)
        Me.Sim = sim
    End Sub

    ''' <summary>Firmware update from the menu's file: Form1's cycle enters boot mode, writes the file, leaves boot mode; the link gets the user's settings back, also after a failure.</summary>
    <Fact>
    Public Sub UpdateWritesFileToFlashAndEmptyFileWritesNothing()
        ' Both the stored setting and the open port are set to Even, so a parity left changed by
        ' the update can be seen.
        Common._Parity = IO.Ports.Parity.Even
        Common.COM.Parity = IO.Ports.Parity.Even
        Dim main = ProgramTests.Start("Module")
        Dim file As String = System.IO.Path.GetTempFileName()
        Dim succeeded As Boolean = False
        Dim onSuccess As Global.HP16S100.WorkMain_HP16S100.UpdateSuccessEventHandler = Sub() succeeded = True
        AddHandler Global.HP16S100.WorkMain_HP16S100.UpdateSuccess, onSuccess
        Try
            Using d As New Dialogs
                Dim image() As Byte = {}
                ' A second update in the same session enters boot mode again: the module takes no flash write outside it.
                For Each seed In {7, 13}
                    ' Each byte is (i * seed) And &HFF. With seed 7, i = 40 gives 280 And 255 =
                    ' 24. The two seeds give different images, so each flash check proves a fresh
                    ' write.
                    image = Enumerable.Range(0, 3000).Select(Function(i) CByte(i * seed And &HFF)).ToArray()
                    System.IO.File.WriteAllBytes(file, image)
                    Global.HP16S100.UpDateFileName = file
                    succeeded = False
                    d.Texts.Clear()
                    Common.ComCmd.ReadyUpDate = True
                    ' This wait allows 60 seconds instead of WaitFor's default 20.
                    Assert.True(Dialogs.WaitFor(Function() Not Common.ComCmd.ReadyUpDate, 60))
                    Assert.True(succeeded)
                    Assert.Equal({Global.HP16S100.Info(Global.HP16S100.info_Text.升级成功)}, d.Texts.ToArray())
                    Assert.Equal(image, Sim.Flash())
                Next
                Assert.Equal(IO.Ports.Parity.Even, Common.COM.Parity)
                System.IO.File.WriteAllBytes(file, {})
                Common.ComCmd.ReadyUpDate = True
                ' The empty file must still end the command, with 升级失败 as the last message and the
                ' flash unchanged from the second image.
                Assert.True(Dialogs.WaitFor(Function() Not Common.ComCmd.ReadyUpDate))
                Assert.Equal(Global.HP16S100.Info(Global.HP16S100.info_Text.升级失败), d.Texts.Last())
                Assert.True(Dialogs.WaitFor(Function() Common.COM.Parity = IO.Ports.Parity.Even))
                Assert.Equal(image, Sim.Flash())
            End Using
        Finally
            ' The handler is removed and parity goes back to None even after a failure, so other
            ' tests neither count updates nor inherit Even.
            RemoveHandler Global.HP16S100.WorkMain_HP16S100.UpdateSuccess, onSuccess
            Common._Parity = IO.Ports.Parity.None
            Common.COM.Parity = IO.Ports.Parity.None
            ProgramTests.Quit(main)
            System.IO.File.Delete(file)
        End Try
    End Sub
End Class
