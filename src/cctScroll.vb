''' <summary>
''' A user control scrolls a column of text lines upward across itself. Setting Caption replaces any
''' old labels with one auto-sized Label per string, copying font and colour from lblTelop, and runs
''' Timer1 only when there is at least one string. Each tick lowers the shared base offset
''' m_intBaseTop by one pixel and restacks every label from it, centred horizontally. When the last
''' label has fully left the top, the offset returns to the control's height and MessageEnd is
''' raised, so the scroll starts over.
''' </summary>
<ToolboxBitmap(GetType(cctTelop), "cctScroll.bmp")> _
Public Class cctScroll
    Dim m_strCaption() As String
    Private m_lblCaption() As Label
    Private m_intBaseTop As Integer
    ''' <summary>
    ''' Gap in pixels between consecutive lines, applied once per row index.
    ''' </summary>
    Private m_intBetween As Int32 = 10
    Public Event MessageEnd(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Sub New()
        MyBase.New()

        '  この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '  InitializeComponent() 呼び出しの後で初期化を追加します。
        'メッセージを設定する。
        Dim intMessageMax As Integer = 9
        ReDim m_strCaption(intMessageMax)
        For intLoop As Integer = 0 To intMessageMax
            m_strCaption(intLoop) = CStr(intLoop) & " 行目のデータ"
        Next
    End Sub

    Public WriteOnly Property Between() As Int32
        Set(ByVal Value As Int32)
            m_intBetween = Value
        End Set
    End Property

    Public WriteOnly Property Interval() As Int32
        Set(ByVal Value As Int32)
            Timer1.Interval = Value
        End Set
    End Property

    Public WriteOnly Property Caption() As String()
        Set(ByVal Value As String())
            m_strCaption = Value
            mfnc_blnCreateLabels(Value)
            ' An empty array leaves the timer off, because msub_ScrollCaption reads the last
            ' label.
            Timer1.Enabled = (Value.Length > 0)
        End Set
    End Property

    Private Function mfnc_blnCreateLabels(ByVal strCaptions() As String) As Boolean
        'strCaption() の配列の要素数だけ Label を作成する。
        If Not m_lblCaption Is Nothing Then
            For intCount As Integer = 0 To m_lblCaption.Length - 1
                m_lblCaption(intCount).Dispose()
            Next
        End If
        ReDim m_lblCaption(strCaptions.Length - 1)
        For intCount As Integer = 0 To strCaptions.Length - 1
            m_lblCaption(intCount) = New Label
            m_lblCaption(intCount).AutoSize = True
            m_lblCaption(intCount).Text = strCaptions(intCount)
            m_lblCaption(intCount).Font = Me.lblTelop.Font
            m_lblCaption(intCount).ForeColor = Me.lblTelop.ForeColor
            m_lblCaption(intCount).BackColor = Color.Transparent
            m_lblCaption(intCount).Top = -1 * m_lblCaption(intCount).Height
            ' Every line starts below the bottom edge and scrolls into view from there.
            m_intBaseTop = Me.Height
        Next
        Me.Controls.AddRange(m_lblCaption)
        Return False
    End Function

    Public Overrides Property Font() As System.Drawing.Font

        Set(ByVal Value As System.Drawing.Font)
            Me.lblTelop.Font = Value
        End Set
        Get
            Return Me.lblTelop.Font
        End Get
    End Property

    Public Overrides Property ForeColor() As System.Drawing.Color
        Set(ByVal Value As System.Drawing.Color)
            Me.lblTelop.ForeColor = Value
        End Set
        Get
            Return Me.lblTelop.ForeColor
        End Get
    End Property

    Private Sub msub_ScrollCaption()
        Dim intLoop As Int32
        For intLoop = 0 To m_lblCaption.Length - 1
            ' Rows use label 0's height as a common pitch; with base 100, height 20 and gap 10,
            ' row 2 sits at 100 + 40 + 20 = 160.
            m_lblCaption(intLoop).Top = m_intBaseTop + (m_lblCaption(0).Height * intLoop) + (m_intBetween * intLoop)
            m_lblCaption(intLoop).Left = (Me.Width - m_lblCaption(intLoop).Width) / 2
        Next
        ' True once the last label's top is above minus its own height, meaning it is entirely out
        ' of view.
        If m_lblCaption(m_lblCaption.Length - 1).Top < (m_lblCaption(m_lblCaption.Length - 1).Height * -1) Then
            m_intBaseTop = Me.Height
            RaiseEvent MessageEnd(Me, New System.EventArgs)
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' One pixel per tick, so Interval sets the scroll speed.
        Me.m_intBaseTop -= 1
        msub_ScrollCaption()
    End Sub
End Class
