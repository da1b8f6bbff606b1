<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEULA
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEULA = New System.Windows.Forms.TextBox()
        Me.btnAgree = New System.Windows.Forms.Button()
        Me.btnDisagree = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(305, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ご使用の前に、次の使用許諾契約をお読みください。"
        '
        'txtEULA
        '
        Me.txtEULA.Location = New System.Drawing.Point(12, 27)
        Me.txtEULA.Multiline = True
        Me.txtEULA.Name = "txtEULA"
        Me.txtEULA.ReadOnly = True
        Me.txtEULA.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEULA.Size = New System.Drawing.Size(440, 260)
        Me.txtEULA.TabStop = False
        Me.txtEULA.TabIndex = 1
        Me.txtEULA.Text = "Smart Backup 使用許諾契約" & vbCrLf & vbCrLf &
            "1．本ソフトウェアは、インストールした日から7日間に限り無償で試用できます。試用期間を過ぎて使用を続けるには、ライセンス登録が必要です。" & vbCrLf & vbCrLf &
            "2．本ソフトウェアはバックアップの作成をお手伝いするものですが、すべてのデータの保護を保証するものではありません。本ソフトウェアの使用または使用できなかったことにより生じたいかなる損害についても、作者は責任を負いません。" & vbCrLf & vbCrLf &
            "3．本ソフトウェアの全部または一部を、作者の許可なく複製、改変、再配布、逆コンパイルすることを禁止します。" & vbCrLf & vbCrLf &
            "上記の内容に同意いただける場合は［同意する］を、同意いただけない場合は［同意しない］を押してください。"
        '
        'btnAgree
        '
        Me.btnAgree.Location = New System.Drawing.Point(246, 297)
        Me.btnAgree.Name = "btnAgree"
        Me.btnAgree.Size = New System.Drawing.Size(100, 26)
        Me.btnAgree.TabIndex = 2
        Me.btnAgree.Text = "同意する(&A)"
        Me.btnAgree.UseVisualStyleBackColor = True
        '
        'btnDisagree
        '
        Me.btnDisagree.Location = New System.Drawing.Point(352, 297)
        Me.btnDisagree.Name = "btnDisagree"
        Me.btnDisagree.Size = New System.Drawing.Size(100, 26)
        Me.btnDisagree.TabIndex = 3
        Me.btnDisagree.Text = "同意しない(&D)"
        Me.btnDisagree.UseVisualStyleBackColor = True
        '
        'frmEULA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 335)
        Me.Controls.Add(Me.btnDisagree)
        Me.Controls.Add(Me.btnAgree)
        Me.Controls.Add(Me.txtEULA)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEULA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "使用許諾契約"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txtEULA As TextBox
    Friend WithEvents btnAgree As Button
    Friend WithEvents btnDisagree As Button
End Class
