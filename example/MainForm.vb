Imports System.Windows.Forms
Imports ZenvaVex.CustomControl

' Hosts both controls: a ticker at the top, and the command line's lines rolling up below it.
Public Class MainForm
    Inherits Form

    Private WithEvents m_ctlScroll As New cctScroll
    Private m_intRolls As Integer

    Public Sub New(ByVal lines() As String)
        Dim telop As New cctTelop
        telop.Dock = DockStyle.Top
        telop.Caption = "ZenvaVex.CustomControl example"
        m_ctlScroll.Dock = DockStyle.Fill
        ' The scroll is added before the ticker, so the ticker, last in the collection, is docked
        ' first and takes the top strip; the Fill control then gets only the space below it.
        Controls.Add(m_ctlScroll)
        Controls.Add(telop)
        ' With no command-line arguments, three sample lines roll instead.
        If lines.Length = 0 Then lines = New String() {"First line", "Second line", "Third line"}
        m_ctlScroll.Caption = lines
        telop.Active = True
        Text = "Rolls: 0"
    End Sub

    Private Sub m_ctlScroll_MessageEnd(ByVal sender As Object, ByVal e As EventArgs) Handles m_ctlScroll.MessageEnd
        ' Each MessageEnd raises the count, so after two passes the title reads "Rolls: 2".
        m_intRolls += 1
        Text = "Rolls: " & m_intRolls
    End Sub

    Public Shared Sub Main(ByVal args() As String)
        Application.Run(New MainForm(args))
    End Sub
End Class
