<Collection("Module")>
Public Class FirmwareTests
    ''' <summary>Firmware update from the menu's file: Form1's cycle enters boot mode, writes the file, leaves boot mode.</summary>
    <Fact>
    Public Sub UpdateWritesFileThenReportsSuccessOrFailure()
        Dim main = ProgramTests.Start("Module")
        Dim file As String = System.IO.Path.GetTempFileName()
        Try
            Using d As New Dialogs
                System.IO.File.WriteAllBytes(file, Enumerable.Range(0, 3000).Select(Function(i) CByte(i And &HFF)).ToArray())
                Global.HP16S100.UpDateFileName = file
                Common.ComCmd.ReadyUpDate = True
                Assert.True(Dialogs.WaitFor(Function() Not Common.ComCmd.ReadyUpDate, 60))
                Assert.Equal({Global.HP16S100.Info(Global.HP16S100.info_Text.升级成功)}, d.Texts.ToArray())
                Global.HP16S100.UpDateFileName = file & ".none"
                Assert.False(Global.HP16S100.StartUpdate())
                Assert.Equal(Global.HP16S100.Info(Global.HP16S100.info_Text.升级失败), d.Texts.Last())
            End Using
        Finally
            ProgramTests.Quit(main)
            System.IO.File.Delete(file)
        End Try
    End Sub
End Class
