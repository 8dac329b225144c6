' Fills a DataGridView with one row per curve element found under the first Curve node of an XML
' document, and finds nodes by name anywhere in a document. Each row's Tag holds a
' Common.CurveInfo with the curve's XML nodes and up to eight parsed points, so the selected row
' leads back into the document. The type column text comes from one of three localized arrays,
' chosen by the Language setting.
Imports System.Xml

Module Mod_Curve
    Public CurveFileName As String '传感器曲线文件

    ''' <summary>
    ''' The loaded curve document.
    ''' </summary>
    Public xmlDoc As XmlDocument = Nothing
    ''' <summary>
    ''' AddData indexes these arrays by a Common.CurveType value, so their order must follow that
    ''' enum.
    ''' </summary>
    Public CurveType_C As String() = { _
        "温度", "压力", "液位"}
    Public CurveType_TW As String() = { _
        "溫度", "壓力", "液位"}
    Public CurveType_E As String() = { _
        "Temperature", "Pressure", "Level"}
    Public ifTipSave As Boolean


    '添加一个数据条目到Table中
    Public Sub AddData(ByRef xmlD As XmlDocument, ByRef DGV As DataGridView)
        If xmlD Is Nothing Then Exit Sub
        ' Clearing first makes a reload replace the rows rather than append to them.
        DGV.Rows.Clear()
        Dim NodeArray As XmlNodeList

        Dim CurveInfo As Common.CurveInfo
        Dim Node As XmlNode = xmlD.SelectSingleNode("//Curve")
        If Not (Node Is Nothing) Then

            NodeArray = Node.ChildNodes
            Dim Curve_Type As Common.CurveType
            Dim m As Integer = 0
            Dim tN As XmlNode
            For Each tN In NodeArray
                ' Rows are added for a whole group before it is filled, so the running index m
                ' stays within RowCount.
                DGV.RowCount = tN.ChildNodes.Count + DGV.RowCount
                Select Case tN.Name
                    Case "TempCurve"
                        Curve_Type = Common.CurveType.温度
                    Case "PressCurve"
                        Curve_Type = Common.CurveType.压力
                    Case "LevelCurve"
                        Curve_Type = Common.CurveType.液位
                    ' Any unrecognized group name is shown as a temperature curve.
                    Case Else
                        Curve_Type = Common.CurveType.温度
                End Select


                For Each L_Node As XmlNode In tN.ChildNodes

                    CurveInfo.CurveTypeNode = tN
                    DGV.Item(0, m).Value = m + 1
                    If Language = _Language.简体中文 Then
                        DGV.Item(1, m).Value = CurveType_C(Curve_Type)
                    ElseIf Language = _Language.繁体中文 Then
                        DGV.Item(1, m).Value = CurveType_TW(Curve_Type)
                    Else
                        DGV.Item(1, m).Value = CurveType_E(Curve_Type)
                    End If
                    DGV.Item(2, m).Value = L_Node("Name").InnerText
                    DGV.Item(3, m).Value = L_Node("Point").InnerText
                    ' Holds eight points; extra point nodes are skipped and missing ones stay at
                    ' (0,0).
                    CurveInfo.PointXY = New System.Drawing.Point(7) {}
                    Dim N As Byte = 0
                    For Each cN As XmlNode In L_Node("Point").ChildNodes

                        If N > 7 Then Exit For
                        ' For "(12,34)" the split gives "(12" and "34)", so X=12 and Y=34.
                        Dim xy As String() = cN.InnerText.Split(New Char() {","c})

                        CurveInfo.PointXY(N).X = CInt(xy(0).Replace("(", ""))
                        CurveInfo.PointXY(N).Y = CInt(xy(1).Replace(")", ""))
                        N += 1
                    Next
                    CurveInfo.CurveNode = L_Node
                    CurveInfo.CurveNameNode = L_Node("Name")
                    CurveInfo.CurvePointNode = L_Node("Point")
                    CurveInfo.CurveType = Curve_Type
                    DGV.Rows(m).Tag = CurveInfo

                    m += 1


                Next
            Next
            DGV.Rows(0).Selected = False
        End If
    End Sub


    Public Function GetNode(ByRef xmlD As XmlDocument, ByVal NodeName As String) As XmlNode
        If xmlD Is Nothing Then Return Nothing

        ' Returns the first match in document order, or Nothing if no element has that name.
        Return xmlD.SelectSingleNode("//" & NodeName)

    End Function


End Module
