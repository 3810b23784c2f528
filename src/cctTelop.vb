' Scrolls a single label leftward across the control as a ticker. Each timer tick shifts the label
' two pixels left, and once it has passed the left edge it jumps back to the right edge. Speed
' sets the timer interval, and Active starts or stops the timer.
Option Explicit On

Imports System
Imports System.Drawing
Imports System.Windows.Forms

<ToolboxBitmap("cctTelop.bmp")> _
Public Class cctTelop
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Timer interval in milliseconds, not a distance; each tick always moves the caption two
    ''' pixels.
    ''' </summary>
    Dim m_intSpeed As Integer = 10 'テロップの流れる速さを指定

    Private m_blnOneTwo As Boolean = True

    Dim m_intInterval As Integer


    Private Sub cctTelop_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Height follows the caption font: a 9-point font gives 9 × 1.7 = 15.3, stored as 15.
        Me.Height = lblTelop1.Font.Size * 1.7
        Call msub_setResize()
        ' Every resize puts back the interval that Speed set (10 ms until then).
        Timer1.Interval = m_intSpeed
    End Sub

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        '
        lblTelop1.Left = Me.Width
        'InitializeComponent() 呼び出しの後で初期化を追記します。

    End Sub

    Public Property Caption() As String
        Get
            Caption = lblTelop1.Text
        End Get
        Set(ByVal Value As String)
            lblTelop1.Text = Value
        End Set
    End Property

    Public Overrides Property BackColor() As Color
        Get
            BackColor = MyBase.BackColor
        End Get
        Set(ByVal Value As Color)
            MyBase.BackColor = Value
            ' The label stays transparent so the control's own back color shows behind the text.
            lblTelop1.BackColor = Color.Transparent
        End Set
    End Property

    Public Property CaptionColor() As Color
        Get
            CaptionColor = lblTelop1.ForeColor
        End Get
        Set(ByVal Value As Color)
            lblTelop1.ForeColor = Value
        End Set
    End Property

    Public Property Speed() As Integer
        Get
            Speed = m_intSpeed
        End Get
        Set(ByVal Value As Integer)
            ' Interval is in milliseconds, so larger values scroll slower; values below 1 are
            ' refused by the timer before the field is stored.
            Timer1.Interval = Value
            m_intSpeed = Value
        End Set
    End Property

    Public Property CaptionFont() As Font
        Get
            CaptionFont = lblTelop1.Font
        End Get
        Set(ByVal Value As Font)
            lblTelop1.Font = Value
            Me.Height = lblTelop1.Font.Size * 1.7
        End Set
    End Property

    Public Property Active() As Boolean
        Get
            Active = Timer1.Enabled
        End Get
        Set(ByVal Value As Boolean)
            Timer1.Enabled = Value
        End Set
    End Property

    Private Sub msub_setResize()
        ' Places the label about a tenth of the way down: a height of 20 gives 2 + 0.999, which is
        ' rounded to 3.
        lblTelop1.Top = (Me.Height / 10) + 0.999
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Call msub_movCaption()
    End Sub

    Private Sub msub_movCaption()
        '一文字ずつ移動を繰り返す

        If lblTelop1.Left + lblTelop1.Width > 0 Then
            lblTelop1.Left = lblTelop1.Left - 2
            lblTelop1.Refresh()
        Else
            lblTelop1.Left = Me.Width
        End If

    End Sub

    Private Sub cctTelop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
