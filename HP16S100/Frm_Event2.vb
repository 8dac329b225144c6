''' <summary>
''' Lists the real-time samples gathered by the shared sampling timer, lets the user start or stop
''' that timer, and mirrors the write-to-file choice into isWriteFile. Load and each Timer1 tick
''' call ShowList, which appends only the entries of realTimeList beyond the grid's row count: with
''' 10 rows and 13 entries, it adds entries 10, 11 and 12. The same call sets Start and Stop from
''' timer_RealTimeEnabled, so exactly one of them is enabled, and they follow the timer even when it
''' stops without the Stop button.
''' </summary>
Public Class Frm_Event2

    Private Sub Frm_Event2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The 42 columns of RealTimeEvent_Item.
        DataGridView1.ColumnCount = 42
        CheckBox1.Checked = isWriteFile
        Linguister()
        ShowList()
        Timer1.Enabled = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        startTimer_RealTime()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        stopTimer_RealTime()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        isWriteFile = CheckBox1.Checked
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ShowList()
    End Sub

    ''' <summary>
    ''' realTimeList only grows, so the rows past the grid's last one are the new samples.
    ''' </summary>
    Private Sub ShowList()
        For i As Integer = DataGridView1.Rows.Count To realTimeList.Count - 1
            With realTimeList(i)
                DataGridView1.Rows.Add(.EventID, .EventDataTime, .EventWarn, .EventProtect, .EventFault, .EventVolt, .EventCurrent, .EventSOC, .EventSOH,
                    .EventLeft, .EventTotal, .EventLoop, .EventMaxV, .EventMinV, .EventMaxNum, .EventMinNum, .EventMaxT, .EventMinT, .EventMaxTNum, .EventMinTNum,
                    .EventV1, .EventV2, .EventV3, .EventV4, .EventV5, .EventV6, .EventV7, .EventV8, .EventV9, .EventV10, .EventV11, .EventV12,
                    .EventV13, .EventV14, .EventV15, .EventV16, .EventTemp1, .EventTemp2, .EventTemp3, .EventTemp4, .EventMOSTemp, .EventETemp)
            End With
        Next
        ' The sampling timer stops itself on a lost link.
        Button1.Enabled = Not timer_RealTimeEnabled()
        Button2.Enabled = timer_RealTimeEnabled()
    End Sub

    Private Sub Linguister()
        ' RealTimeEvent_Item_TW holds no texts, so 繁体中文 keeps the Chinese headers.
        Dim Item() As String = RealTimeEvent_Item_C
        If Language = _Language.简体中文 Then
            Button1.Text = "开始"
            Button2.Text = "停止"
            CheckBox1.Text = "写入文件"
        ElseIf Language = _Language.繁体中文 Then
            Button1.Text = "開始"
            Button2.Text = "停止"
            CheckBox1.Text = "寫入文件"
        Else
            Button1.Text = "Start"
            Button2.Text = "Stop"
            CheckBox1.Text = "Write to file"
            Item = RealTimeEvent_Item_E
        End If
        For i As Integer = 0 To 41
            DataGridView1.Columns(i).HeaderText = Item(i)
        Next
    End Sub

End Class
