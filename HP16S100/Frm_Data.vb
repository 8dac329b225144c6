''' <summary>
''' The black-box detail dialog of Frm_DataAnalysis: its Tag holds MoreEventRecord_Small, the 60
''' snapshots of one event, already scaled by ReadMoreEventlog_Small.
''' </summary>
Public Class Frm_Data

    Private Sub Frm_Data_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 序号 and the 29 fields of enum_MoreEventRecord_Small.
        DataGridView1.ColumnCount = 30
        Linguister()
        Dim Rec() As _MoreEventRecord_Small = Me.Tag
        For i As Integer = 0 To Rec.Length - 1
            With Rec(i)
                DataGridView1.Rows.Add(i + 1, .EventVolt, .EventCurrent, .EventSOC, .EventSOH, .EventLeft, .EventTotal, .EventLoop,
                    .EventV1, .EventV2, .EventV3, .EventV4, .EventV5, .EventV6, .EventV7, .EventV8, .EventV9, .EventV10, .EventV11, .EventV12,
                    .EventV13, .EventV14, .EventV15, .EventV16, .EventTemp1, .EventTemp2, .EventTemp3, .EventTemp4, .EventMOSTemp, .EventETemp)
            End With
        Next
    End Sub

    Private Sub Linguister()
        ' The fields carry the names of RealTimeEvent_Item 0 (序号), 5-11 and 20-41; its _TW array
        ' holds no texts, so 繁体中文 keeps the Chinese headers.
        Dim Item() As String = RealTimeEvent_Item_C
        If Language = _Language.简体中文 Then
            Me.Text = "详细数据"
        ElseIf Language = _Language.繁体中文 Then
            Me.Text = "詳細數據"
        Else
            Me.Text = "Data"
            Item = RealTimeEvent_Item_E
        End If
        DataGridView1.Columns(0).HeaderText = Item(0)
        For i As Integer = 5 To 11
            DataGridView1.Columns(i - 4).HeaderText = Item(i)
        Next
        For i As Integer = 20 To 41
            DataGridView1.Columns(i - 12).HeaderText = Item(i)
        Next
    End Sub

End Class
