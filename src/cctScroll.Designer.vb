<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cctScroll
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblTelop = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblTelop
        '
        Me.lblTelop.AutoSize = True
        Me.lblTelop.Font = New System.Drawing.Font("HGP創英角ｺﾞｼｯｸUB", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTelop.ForeColor = System.Drawing.Color.Yellow
        Me.lblTelop.Location = New System.Drawing.Point(120, -20)
        Me.lblTelop.Name = "lblTelop"
        Me.lblTelop.Size = New System.Drawing.Size(57, 16)
        Me.lblTelop.TabIndex = 0
        Me.lblTelop.Text = "Label1"
        '
        'Timer1
        '
        '
        'cctScroll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Navy
        Me.Controls.Add(Me.lblTelop)
        Me.Name = "cctScroll"
        Me.Size = New System.Drawing.Size(647, 403)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTelop As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
