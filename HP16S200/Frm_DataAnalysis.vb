Imports NorleNix.Common

Public Class Frm_DataAnalysis

    ''' <summary>
    ''' Parameterless delegate used to marshal calls onto the grid's UI thread, both for the detail
    ''' dialog and, in ClearLog_Handler, for clearing the grid.
    ''' </summary>
    Public Delegate Sub de_ReadLog_Small()
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' No rows means no records have been loaded.
        If DataGridView1.Rows.Count = 0 Then Exit Sub
        ' Only clicks on the seventh column (the "Read"/"读取" button cell) in a data row count;
        ' header clicks give RowIndex -1. Rows map one-to-one onto MoreEventRecord_Big because
        ' ReadLog fills row i from element i.
        If e.RowIndex > -1 And e.ColumnIndex = 6 Then
            ' While a detail read is already requested, further clicks are ignored, so the address
            ' below cannot be overwritten mid-request.
            If ComCmd.ReadMoreEventLog_Small = True Then Exit Sub
            MoreEventRecord_SmallAddr = MoreEventRecord_Big(e.RowIndex).MoreEvent_SmallAddr
            ComCmd.ReadMoreEventLog_Small = True
            selectID = e.RowIndex
        End If
    End Sub
    Private Sub Frm_DataAnlysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.Rows.Clear()
        DataGridView1.Refresh()
        ' Each AddHandler here has a matching RemoveHandler in FormClosed; otherwise the events
        ' would keep calling into a closed form.
        AddHandler ReadMoreOverEvent_Big, AddressOf UI_ReadLog
        AddHandler ReadMoreOverEvent_Small, AddressOf ReadLog_Handler
        AddHandler Clear_MoreEvent, AddressOf ClearLog_Handler
        Linguister()
        Timer1.Enabled = True
        ' Same check as Timer1_Tick, done once here so the panel state is right before the first
        ' tick.
        If ComData_Err Or Com_Err Then
            Panel1.Enabled = False
            Exit Sub
        End If
        Panel1.Enabled = True
        Exit Sub
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If ComData_Err Or Com_Err Then
            Panel1.Enabled = False
            Exit Sub
        End If
        Panel1.Enabled = True
    End Sub
    Private Sub Linguister()
        If Language = _Language.简体中文 Then
            GroupBox18.Text = "黑匣子记录"
            With DataGridView1
                .Columns(0).HeaderText = "序号"
                .Columns(1).HeaderText = "告警"
                .Columns(2).HeaderText = "保护"
                .Columns(3).HeaderText = "故障"
                .Columns(4).HeaderText = "日期"
                .Columns(5).HeaderText = "时间"
                .Columns(6).HeaderText = "详细数据"
                ' NullValue only changes what is displayed, so empty cells in this column show the
                ' button caption while their Value stays Nothing.
                .Columns(6).DefaultCellStyle.NullValue() = "读取"
            End With
            Button1.Text = "读记录"
            Button3.Text = "清除记录"
            Button2.Text = "导出到文本"
        ElseIf Language = _Language.繁体中文 Then
            GroupBox18.Text = "黑匣子記錄"
            With DataGridView1
                .Columns(0).HeaderText = "序號"
                .Columns(1).HeaderText = "告警"
                .Columns(2).HeaderText = "保护"
                .Columns(3).HeaderText = "故障"
                .Columns(4).HeaderText = "日期"
                .Columns(5).HeaderText = "時間"
                .Columns(6).HeaderText = "詳細數據"
                .Columns(6).DefaultCellStyle.NullValue() = "讀取"
            End With
            Button1.Text = "讀記錄"
            Button3.Text = "清除記錄"
            Button2.Text = "導出到文本"
        Else
            GroupBox18.Text = "Black Box Records"
            With DataGridView1
                .Columns(0).HeaderText = "No."
                .Columns(1).HeaderText = "Alarm"
                .Columns(2).HeaderText = "Protect"
                .Columns(3).HeaderText = "Fault"
                .Columns(4).HeaderText = "Date"
                .Columns(5).HeaderText = "Time"
                .Columns(6).HeaderText = "Data"
                .Columns(6).DefaultCellStyle.NullValue() = "Read"
            End With
            Button1.Text = "Read Log"
            Button3.Text = "Clear"
            Button2.Text = "Export to Txt"
            ' Only the English branch changes Button2.Width; the Chinese captions keep the
            ' designer width.
            Button2.Width = 110
        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim Filename As String
            Dim FileNum As Integer
            Dim i As Integer = 0
            ' Same rule as the cell click: with no rows there is nothing to export.
            If DataGridView1.Rows.Count = 0 Then
                MsgBox(Info(info_Text.没有要保存的内容), MsgBoxStyle.Information, Info(info_Text.提示))
                Exit Sub
            End If
            Dim SaveFileDialog As New SaveFileDialog
            If Language = _Language.简体中文 Then
                SaveFileDialog.Filter = "文本文件(.csv)|*.csv"
            ElseIf Language = _Language.繁体中文 Then
                SaveFileDialog.Filter = "文本文件(.csv)|*.csv"
            Else
                SaveFileDialog.Filter = "File(.csv)|*.csv"
            End If
            If SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            Filename = SaveFileDialog.FileName

            ' Print writes without a line break, so every field is followed by a comma and rows
            ' end only at the explicit vbCrLf; with seven columns each line carries seven commas,
            ' the last one trailing.
            FileNum = FreeFile()
            FileOpen(FileNum, Filename, OpenMode.Output)
            Dim CellContent As String
            For i = 0 To DataGridView1.Columns.Count - 1
                Print(FileNum, DataGridView1.Columns(i).HeaderText + ",")
            Next
            Print(FileNum, vbCrLf)
            Dim j As Integer
            For i = 0 To DataGridView1.Rows.Count - 1
                For j = 0 To DataGridView1.Columns.Count - 1
                    Try
                        ' Cells whose Value is Nothing, such as every cell in the seventh column,
                        ' make ToString throw, and the catch turns that into an empty field.
                        CellContent = DataGridView1.Item(j, i).Value.ToString
                    Catch ex As Exception
                        CellContent = ""
                    End Try
                    Print(FileNum, CellContent + ",")
                Next
                Print(FileNum, vbCrLf)

            Next
            FileClose(FileNum)
            MsgBox(Info(info_Text.保存历史记录成功), MsgBoxStyle.Information, Info(info_Text.提示))
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Raised through ReadMoreOverEvent_Small, possibly off the UI thread, so the dialog is opened
    ''' through Invoke when needed.
    ''' </summary>
    Public Sub ReadLog_Handler()
        If DataGridView1.InvokeRequired = True Then
            Dim MyDele_ As New de_ReadLog_Small(AddressOf ReadLog_Small)
            DataGridView1.Invoke(MyDele_)
        Else
            ReadLog_Small()
        End If
    End Sub
    Public Sub ReadLog_Small()
        Dim tempform As New Frm_Data
        ' The detail records reach Frm_Data only through its Tag; ShowDialog blocks here until
        ' that dialog closes.
        tempform.Tag = MoreEventRecord_Small
        tempform.ShowDialog()
        tempform.Close()
        tempform.Dispose()
    End Sub
    Public Delegate Sub De_ReadLog()
    Public Sub UI_ReadLog()
        If DataGridView1.InvokeRequired = True Then
            Dim MyDele_ As New De_ReadLog(AddressOf ReadLog)
            DataGridView1.Invoke(MyDele_)
        Else
            ReadLog()
        End If
    End Sub

    Public Sub ReadLog()
        ' Returns without touching the grid unless fr refers to this form, so Button1 also stays
        ' disabled in that case.
        If fr IsNot Me Then
            Exit Sub
        End If

        Button1.Enabled = True
        ' With no records or an empty array the grid stays as Button1_Click left it, already
        ' cleared.
        If MoreEventRecord_Big Is Nothing Then
            Exit Sub
        End If
        Dim Size As Integer = MoreEventRecord_Big.GetLength(0)
        If Size <= 0 Then
            Exit Sub
        End If
        ' Rows are sized up front and filled in place; column 6 is left empty so it shows the read
        ' caption.
        DataGridView1.RowCount = Size
        DataGridView1.ColumnCount = 7
        Dim i As Integer
        For i = 0 To Size - 1
            ' The first column is a 1-based sequence number: element 0 is shown as 1.
            DataGridView1(0, i).Value = i + 1
            DataGridView1(1, i).Value = MoreEventRecord_Big(i).EventAlarm
            DataGridView1(2, i).Value = MoreEventRecord_Big(i).EventProtect
            DataGridView1(3, i).Value = MoreEventRecord_Big(i).EventFault
            DataGridView1(4, i).Value = MoreEventRecord_Big(i).EventDate
            DataGridView1(5, i).Value = MoreEventRecord_Big(i).EventTime
        Next
    End Sub
    ''' <summary>
    ''' Runs when Clear_MoreEvent is raised, not when Button3 is clicked; Button3 only sets the
    ''' request flag.
    ''' </summary>
    Public Sub ClearLog_Handler()
        If DataGridView1.InvokeRequired = True Then
            Dim MyDele_ As New de_ReadLog_Small(AddressOf ClearDatagridView)
            DataGridView1.Invoke(MyDele_)
        Else
            ClearDatagridView()
        End If
    End Sub
    Public Sub ClearDatagridView()
        DataGridView1.Rows.Clear()
        DataGridView1.Refresh()
    End Sub

    ''' <summary>
    ''' The grid is cleared and the button disabled before the request flag is set, so a second read
    ''' cannot be requested until ReadLog re-enables it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DataGridView1.Rows.Clear()
        DataGridView1.Refresh()
        Button1.Enabled = False
        ComCmd.ReadMoreEventLog_Big = True
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Only an explicit OK sets the clear flag; Cancel leaves the records untouched.
        If MsgBox(Info(info_Text.清除历史记录提示), MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, Info(info_Text.警告)) = MsgBoxResult.Ok Then
            ComCmd.ClrMoreEventLog = True
        End If
    End Sub

    Private Sub Frm_DataAnlysis_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        RemoveHandler ReadMoreOverEvent_Big, AddressOf UI_ReadLog
        RemoveHandler ReadMoreOverEvent_Small, AddressOf ReadLog_Handler
        RemoveHandler Clear_MoreEvent, AddressOf ClearLog_Handler
    End Sub

    Private Sub GroupBox18_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox18.Enter

    End Sub
End Class
