''' <summary>
''' These helpers start the program the way application startup does, and other test classes reuse
''' them. Launch creates Form1, stores it in Common.frmMain and shows Frm_UpDate with
''' Click_OnLineUpdate cleared, so the startup check decides when Form1 appears. Start additionally
''' marks the link open and waits for the first data. Quit undoes that state for the next test. The
''' test walks every tree node, nested ones included, and checks that each opens a visible MDI child
''' titled with the node's text.
''' </summary>
Public Class ProgramTests
    ''' <summary>Starts the program as My.MyApplication does: the update check first, which reads Init.xml and shows Form1.</summary>
    Friend Shared Function StartProgram(ByVal language As Integer) As Global.HP16S100.Form1
        ' Init.xml is overwritten on every call, so settings from an earlier test do not carry
        ' over. Callers such as the test below delete it afterwards.
        System.IO.File.WriteAllText(Common.InitFileName(), "<Init><Language>" & language & "</Language><StartUpdate>0</StartUpdate><ModAddr>1</ModAddr></Init>")
        Return Launch()
    End Function

    ''' <summary>What My.MyApplication's Startup does with the Init.xml there is.</summary>
    Friend Shared Function Launch() As Global.HP16S100.Form1
        Dim main As New Global.HP16S100.Form1
        Common.frmMain = main
        ' Setting this to False, unlike UpdateTests.OpenCheck, makes Frm_UpDate behave as the
        ' startup check.
        HAT.Define.Click_OnLineUpdate = False
        Dim check As New HAT.Frm_UpDate
        check.Show()
        ' DoEvents lets the shown form's start-up handling run before callers inspect
        ' main.Visible.
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>Starts the program in English with the link open (Form1's timer runs Main_Cycle) on the page of the node.</summary>
    Friend Shared Function Start(ByVal node As String) As Global.HP16S100.Form1
        Dim main = StartProgram(1)
        ' isOpen is set directly, skipping the Communication page, because the fixture has already
        ' opened COM.
        Common.ComCmd.isOpen = True
        Go(main, node)
        ' A nonzero RealTimeData(1) is taken as proof that at least one reply was decoded.
        Assert.True(Dialogs.WaitFor(Function() Not Common.ComData_Err And Global.HP16S100.RealTimeData(1) <> 0))
        Return main
    End Function

    Friend Shared Sub Go(ByVal main As Global.HP16S100.Form1, ByVal node As String)
        main.TreeView1.SelectedNode = main.TreeView1.Nodes.Find(node, True)(0)
    End Sub

    Friend Shared Sub Quit(ByVal main As Global.HP16S100.Form1)
        Common.ComCmd.isOpen = False
        ' SoftPassword and ModAddr are reset so the next test starts from the same values.
        Global.HP16S100.SoftPassword = 318
        main.Close()
        Common.ModAddr = 1
        Common.COM.Open()
    End Sub

    Private Shared Function AllNodes(ByVal nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        ' The tree is flattened recursively, depth-first, with each parent listed before its
        ' children.
        Return nodes.Cast(Of TreeNode)().SelectMany(Function(n) {n}.Concat(AllNodes(n.Nodes)))
    End Function

    <Fact>
    Public Sub StartShowsTreeAndEveryNodeOpensItsPage()
        Dim main = StartProgram(1)
        Try
            Assert.True(main.Visible)
            Assert.Equal(Common._Language.英文, Common.Language)
            ' "Mudule Calibrate" is spelled exactly as the program shows it.
            Assert.Equal({"Module", "Module Monitor", "Mudule Calibrate"}, main.TreeView1.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
            Dim names = AllNodes(main.TreeView1.Nodes).Select(Function(n) n.Name).ToArray()
            Assert.Contains("ChargeTemp", names)
            Assert.Contains("DisChargeTemp", names)
            Assert.Contains("DataAdjust", names)
            For Each node In AllNodes(main.TreeView1.Nodes)
                main.TreeView1.SelectedNode = node
                ' DoEvents lets the selection handler open the page before the assertions read it.
                Application.DoEvents()
                Assert.True(Common.fr.Visible, node.Name)
                Assert.Same(main, Common.fr.MdiParent)
                Assert.Equal(node.Text, Common.fr.Text)
            Next
        Finally
            main.Close()
            System.IO.File.Delete(Common.InitFileName())
        End Try
    End Sub
End Class
