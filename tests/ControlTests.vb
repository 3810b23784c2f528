Imports System.Drawing
Imports System.Windows.Forms
Imports Xunit
Imports ZenvaVex.CustomControl

' Windows Forms under Mono wants one UI thread.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ControlTests
    Implements IDisposable

    Private ReadOnly m_frmHost As New Form

    ' Shows the control on a form, as a program hosts it.
    Private Function Host(Of T As Control)(ByVal ctl As T) As T
        m_frmHost.Controls.Add(ctl)
        m_frmHost.Show()
        Return ctl
    End Function

    ' Pumps the message loop until the condition holds or the time is up.
    Private Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 20) As Boolean
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do Until condition() OrElse watch.Elapsed.TotalSeconds > seconds
            Application.DoEvents()
        Loop
        Return condition()
    End Function

    ' Every value the control's Left or Top takes as it moves, in order.
    Private Shared Function Track(ByVal ctl As Control, ByVal value As Func(Of Control, Integer)) As List(Of Integer)
        Dim values As New List(Of Integer)
        AddHandler ctl.Move, Sub()
                                 If values.Count = 0 OrElse values.Last() <> value(ctl) Then values.Add(value(ctl))
                             End Sub
        Return values
    End Function

    ' Milliseconds that the next count moves of the control take.
    Private Shared Function TimeMoves(ByVal ctl As Control, ByVal count As Integer) As Long
        Dim moves As List(Of Integer) = Track(ctl, Function(c) c.Left)
        Assert.True(WaitFor(Function() moves.Count >= 1))
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Assert.True(WaitFor(Function() moves.Count >= count + 1))
        Return watch.ElapsedMilliseconds
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_frmHost.Dispose()
    End Sub

    <Fact>
    Public Sub TelopScrollsLeftAndRestartsAtTheRightBorder()
        Dim telop As cctTelop = Host(New cctTelop)
        telop.Caption = "Hello"
        Dim lbl As Control = telop.Controls(0)
        Assert.Equal("Hello", lbl.Text)
        Dim lefts As List(Of Integer) = Track(lbl, Function(c) c.Left)
        telop.Active = True
        Assert.True(WaitFor(Function() lefts.IndexOf(telop.Width) > 0 AndAlso lefts.Last() < telop.Width - 2))
        telop.Active = False
        Dim intWrap As Integer = lefts.IndexOf(telop.Width)
        ' The restart comes on the first tick at which the right edge is at or left of 0.
        Assert.InRange(lefts(intWrap - 1) + lbl.Width, -1, 0)
        For i As Integer = 1 To lefts.Count - 1
            If i <> intWrap Then Assert.Equal(lefts(i - 1) - 2, lefts(i))
        Next
        Dim intMoves As Integer = lefts.Count
        Assert.False(WaitFor(Function() lefts.Count > intMoves, 0.3))
    End Sub

    <Fact>
    Public Sub TelopColoursAndFontSetTheLook()
        Dim telop As cctTelop = Host(New cctTelop)
        Dim lbl As Control = telop.Controls(0)
        telop.CaptionColor = Color.Red
        telop.BackColor = Color.Green
        Assert.Equal(Color.Red, lbl.ForeColor)
        Assert.Equal(Color.Transparent, lbl.BackColor)
        telop.CaptionFont = New Font(FontFamily.GenericSansSerif, 12)
        Assert.Equal(20, telop.Height) ' 12 * 1.7 = 20.4
        Assert.Equal(3, lbl.Top) ' 20 / 10 + 0.999 = 2.999
    End Sub

    <Fact>
    Public Sub TelopSpeedIsTheIntervalAndOutlivesResizes()
        Dim telop As cctTelop = Host(New cctTelop)
        telop.Speed = telop.Speed ' as a designer writes back what it read
        telop.Speed = 50
        telop.Width += 20
        Assert.Equal(50, telop.Speed)
        Assert.Throws(Of ArgumentOutOfRangeException)(Sub() telop.Speed = 0)
        Assert.Equal(50, telop.Speed)
        ' CaptionFont changes the height, so this resizes after the refused value.
        telop.CaptionFont = New Font(FontFamily.GenericSansSerif, 12)
        telop.Active = True
        ' Five ticks of 50 ms; at the default 10 ms they take about 50 ms.
        Assert.InRange(TimeMoves(telop.Controls(0), 5), 200, Long.MaxValue)
    End Sub

    <Fact>
    Public Sub ScrollRollsTheLinesUpFromTheBottom()
        Dim scroll As cctScroll = Host(New cctScroll)
        scroll.Size = New Size(200, 100)
        scroll.Interval = 1
        Dim lines As String() = {"one", "two", "three"}
        scroll.Caption = lines
        Dim labels As Control() = scroll.Controls.Cast(Of Control)().Skip(1).ToArray()
        Assert.Equal(lines, labels.Select(Function(l) l.Text))
        Dim tops As List(Of Integer) = Track(labels(0), Function(c) c.Top)
        ' At 1 ms a tick, twenty ticks come well within the 2 s that the default 100 ms takes.
        Assert.True(WaitFor(Function() tops.Count >= 20, 1))
        Assert.Equal(Enumerable.Range(0, tops.Count).Select(Function(i) scroll.Height - 1 - i), tops)
        For Each intBetween As Integer In {4, 10}
            scroll.Between = intBetween
            Dim intTicks As Integer = tops.Count
            Assert.True(WaitFor(Function() tops.Count > intTicks))
            For i As Integer = 0 To labels.Length - 1
                Assert.Equal(labels(0).Top + i * (labels(0).Height + intBetween), labels(i).Top)
                Assert.Equal(CInt((scroll.Width - labels(i).Width) / 2), labels(i).Left)
            Next
        Next
        ' A new set takes the place of the old labels, and an empty set stops without a fault.
        scroll.Caption = {"four"}
        Assert.Equal({"four"}, scroll.Controls.Cast(Of Control)().Skip(1).Select(Function(l) l.Text))
        Assert.True(labels(0).IsDisposed)
        scroll.Caption = {}
        Assert.False(WaitFor(Function() scroll.Controls.Count > 1, 0.3))
    End Sub

    <Fact>
    Public Sub ScrollRaisesMessageEndAndStartsAgainFromTheBottom()
        Dim scroll As cctScroll = Host(New cctScroll)
        scroll.Size = New Size(200, 40)
        scroll.Interval = 1
        scroll.Caption = {"one", "two"}
        Dim first As Control = scroll.Controls(1)
        Dim last As Control = scroll.Controls(2)
        Dim tops As List(Of Integer) = Track(first, Function(c) c.Top)
        Dim ends As New List(Of Integer) ' tops.Count at each MessageEnd
        AddHandler scroll.MessageEnd, Sub(sender, e)
                                          Assert.Same(scroll, sender)
                                          Assert.Equal(-last.Height - 1, last.Top)
                                          ends.Add(tops.Count)
                                      End Sub
        Assert.True(WaitFor(Function() ends.Count = 1 AndAlso tops.Count > ends(0)))
        Assert.Equal(scroll.Height - 1, tops(ends(0)))
    End Sub

    <Fact>
    Public Sub ScrollFontAndForeColorSetBeforeCaptionStyleTheLines()
        Dim scroll As cctScroll = Host(New cctScroll)
        Dim font As New Font(FontFamily.GenericSerif, 14)
        scroll.Font = font
        scroll.ForeColor = Color.Red
        scroll.Caption = {"one", "two"}
        For Each lbl As Control In scroll.Controls.Cast(Of Control)().Skip(1)
            Assert.Equal(font, lbl.Font)
            Assert.Equal(Color.Red, lbl.ForeColor)
        Next
    End Sub

    <Theory>
    <InlineData(GetType(cctTelop))>
    <InlineData(GetType(cctScroll))>
    Public Sub ToolboxBitmapGivesAnImage(ByVal type As Type)
        Dim attr As ToolboxBitmapAttribute = Attribute.GetCustomAttribute(type, GetType(ToolboxBitmapAttribute))
        Assert.Equal(New Size(16, 16), attr.GetImage(type).Size)
    End Sub
End Class
