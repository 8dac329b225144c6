Public Class Frm_Event

    Private Sub Frm_Event_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The 42 columns of RealTimeEvent_Item.
        DataGridView1.ColumnCount = 42
        ' These subscriptions must stay paired with the RemoveHandler calls in FormClosed, or a
        ' closed page keeps receiving events.
        AddHandler ReadEventOne, AddressOf ReadOne
        AddHandler ReadOverEvent, AddressOf ReadOver
        AddHandler Clear_Event, AddressOf ClearGrid
        Linguister()
    End Sub

    Private Sub Frm_Event_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        RemoveHandler ReadEventOne, AddressOf ReadOne
        RemoveHandler ReadOverEvent, AddressOf ReadOver
        RemoveHandler Clear_Event, AddressOf ClearGrid
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DataGridView1.Rows.Clear()
        ComCmd.ReadEventLog = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MsgBox(Info(info_Text.清除历史记录提示), MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, Info(info_Text.警告)) = MsgBoxResult.Ok Then
            ' The grid is emptied later by Clear_Event, once the module has cleared its log.
            ComCmd.ClrEventLog = True
        End If
    End Sub

    ''' <summary>
    ''' ReadEventOne is raised before ReadHistotyNum counts the record, so the record just read is
    ''' the one after the last row.
    ''' </summary>
    Private Sub ReadOne()
        AddRow(DataGridView1.Rows.Count)
    End Sub

    ''' <summary>
    ''' ReadHistotyNum records have been read, all of them or those before a cancel.
    ''' </summary>
    Private Sub ReadOver()
        For i As Integer = DataGridView1.Rows.Count To ReadHistotyNum - 1
            AddRow(i)
        Next
    End Sub

    Private Sub ClearGrid()
        DataGridView1.Rows.Clear()
    End Sub

    Private Sub AddRow(ByVal i As Integer)
        With EventRecord(i)
            DataGridView1.Rows.Add(i + 1, .EventYear + "-" + .EventMonth + "-" + .EventDay + " " + .EventHour + ":" + .EventMinute + ":" + .EventSecond,
                .EventWarn1, .EventProtect1, .EventFault1, .EventVolt, .EventCurrent, .EventSOC, .EventSOH, .EventLeft, .EventTotal,
                .EventLoop, .EventMaxV, .EventMinV, .EventMaxNum, .EventMinNum, .EventMaxT, .EventMinT, .EventMaxTNum, .EventMinTNum,
                .EventV1, .EventV2, .EventV3, .EventV4, .EventV5, .EventV6, .EventV7, .EventV8, .EventV9, .EventV10, .EventV11, .EventV12,
                .EventV13, .EventV14, .EventV15, .EventV16, .EventTemp1, .EventTemp2, .EventTemp3, .EventTemp4, .EventMOSTemp, .EventETemp)
        End With
    End Sub

    Private Sub Linguister()
        ' RealTimeEvent_Item_TW holds no texts, so 繁体中文 keeps the Chinese headers.
        Dim Item() As String = RealTimeEvent_Item_C
        If Language = _Language.简体中文 Then
            Button1.Text = "读记录"
            Button2.Text = "清除记录"
        ElseIf Language = _Language.繁体中文 Then
            Button1.Text = "讀記錄"
            Button2.Text = "清除記錄"
        Else
            Button1.Text = "Read"
            Button2.Text = "Clear"
            Item = RealTimeEvent_Item_E
        End If
        For i As Integer = 0 To 41
            DataGridView1.Columns(i).HeaderText = Item(i)
        Next
    End Sub

End Class
