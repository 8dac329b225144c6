''' <summary>
''' 一行设置: 名称, 滑块(原始值 CTrackMin..CTrackMax), 数值框(CValue / CNTScale), 显示值, 范围.
''' </summary>
Public Class EditConfig_
    Inherits UserControl

    Public Enum CVType
        CView
        CVType_Value
        CNum
        M1_CView_M2_CNum
        InstantRang
    End Enum

    Public Event CValueChange(ByVal sender As Object, ByVal e As EventArgs)

    Private ReadOnly LblName As New Label
    Private WithEvents Track As New TrackBar
    Private WithEvents Num As New NumericUpDown
    Private ReadOnly LblView As New Label
    Private ReadOnly LblRange As New Label
    Private _CValue As Long
    Private _CNTScale As Long = 1
    Private _CNumRightMove As Long
    Private _CRangeRightMove As Long
    Private _CViewStyle As CVType = CVType.CVType_Value
    Private _CUnit As String = ""
    Private Updating As Boolean

    Public Sub New()
        LblName.AutoSize = False
        LblName.TextAlign = ContentAlignment.MiddleLeft
        LblName.SetBounds(0, 3, 170, 22)
        Track.AutoSize = False
        Track.TickStyle = TickStyle.None
        Track.SetBounds(170, 2, 160, 24)
        LblView.AutoSize = False
        LblView.TextAlign = ContentAlignment.MiddleLeft
        LblRange.AutoSize = False
        LblRange.TextAlign = ContentAlignment.MiddleLeft
        Controls.AddRange(New Control() {LblName, Track, Num, LblRange, LblView})
        Size = New Size(737, 29)
        DoLayout()
    End Sub

    Private Sub DoLayout()
        Num.SetBounds(335 + _CNumRightMove, 4, 70, 21)
        LblView.SetBounds(Num.Right + 5, 3, 100, 22)
        LblRange.SetBounds(LblView.Right + 5 + _CRangeRightMove, 3, 150, 22)
    End Sub

    Public Property CName As String
        Get
            Return LblName.Text
        End Get
        Set(ByVal value As String)
            LblName.Text = value
        End Set
    End Property

    Public Property CView As String
        Get
            Return LblView.Text
        End Get
        Set(ByVal value As String)
            LblView.Text = value
        End Set
    End Property

    Public Property CRange As String
        Get
            Return LblRange.Text
        End Get
        Set(ByVal value As String)
            LblRange.Text = value
        End Set
    End Property

    Public Property CUnit As String
        Get
            Return _CUnit
        End Get
        Set(ByVal value As String)
            _CUnit = value
        End Set
    End Property

    Public Property CNTScale As Long
        Get
            Return _CNTScale
        End Get
        Set(ByVal value As Long)
            _CNTScale = value
        End Set
    End Property

    Public Property CNumMin As Double
        Get
            Return Num.Minimum
        End Get
        Set(ByVal value As Double)
            Num.Minimum = CDec(value)
        End Set
    End Property

    Public Property CNumMax As Double
        Get
            Return Num.Maximum
        End Get
        Set(ByVal value As Double)
            Num.Maximum = CDec(value)
        End Set
    End Property

    Public Property CNumIncrement As Double
        Get
            Return Num.Increment
        End Get
        Set(ByVal value As Double)
            Num.Increment = CDec(value)
        End Set
    End Property

    Public Property CNumPoint As Integer
        Get
            Return Num.DecimalPlaces
        End Get
        Set(ByVal value As Integer)
            Num.DecimalPlaces = value
        End Set
    End Property

    Public Property CTrackMin As Double
        Get
            Return Track.Minimum
        End Get
        Set(ByVal value As Double)
            Track.Minimum = CInt(value)
        End Set
    End Property

    Public Property CTrackMax As Double
        Get
            Return Track.Maximum
        End Get
        Set(ByVal value As Double)
            Track.Maximum = CInt(value)
        End Set
    End Property

    Public Property CNumRightMove As Long
        Get
            Return _CNumRightMove
        End Get
        Set(ByVal value As Long)
            _CNumRightMove = value
            DoLayout()
        End Set
    End Property

    Public Property CRangeRightMove As Long
        Get
            Return _CRangeRightMove
        End Get
        Set(ByVal value As Long)
            _CRangeRightMove = value
            DoLayout()
        End Set
    End Property

    Public Property CViewStyle As CVType
        Get
            Return _CViewStyle
        End Get
        Set(ByVal value As CVType)
            _CViewStyle = value
            Track.Visible = (value <> CVType.CNum)
        End Set
    End Property

    ''' <summary>
    ''' 原始值. 任何值都保留(编辑框显示时限制在范围内), 刷新编辑框和显示值, 并引发 CValueChange.
    ''' </summary>
    Public Property CValue As Long
        Get
            Return _CValue
        End Get
        Set(ByVal value As Long)
            _CValue = value
            Updating = True
            Track.Value = Math.Max(Track.Minimum, Math.Min(Track.Maximum, value))
            Num.Value = Math.Max(Num.Minimum, Math.Min(Num.Maximum, CDec(value / _CNTScale)))
            Updating = False
            LblView.Text = Format(value / _CNTScale, "0." & New String("0"c, Num.DecimalPlaces)).TrimEnd("."c) & _CUnit
            RaiseEvent CValueChange(Me, EventArgs.Empty)
        End Set
    End Property

    Private Sub Num_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Num.ValueChanged
        If Not Updating Then CValue = CLng(Num.Value * _CNTScale)
    End Sub

    Private Sub Track_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles Track.Scroll
        If Not Updating Then CValue = Track.Value
    End Sub
End Class
