<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form_Ti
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
        Me.Cmd_Cancel = New System.Windows.Forms.Button()
        Me.Cmd_Run = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Combo_Ti = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Cmd_Cancel
        '
        Me.Cmd_Cancel.Location = New System.Drawing.Point(146, 34)
        Me.Cmd_Cancel.Name = "Cmd_Cancel"
        Me.Cmd_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Cmd_Cancel.TabIndex = 5
        Me.Cmd_Cancel.Text = "Cancel"
        Me.Cmd_Cancel.UseVisualStyleBackColor = True
        '
        'Cmd_Run
        '
        Me.Cmd_Run.Location = New System.Drawing.Point(65, 34)
        Me.Cmd_Run.Name = "Cmd_Run"
        Me.Cmd_Run.Size = New System.Drawing.Size(75, 23)
        Me.Cmd_Run.TabIndex = 6
        Me.Cmd_Run.Text = "OK"
        Me.Cmd_Run.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(136, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "/1000 秒"
        '
        'Combo_Ti
        '
        Me.Combo_Ti.FormattingEnabled = True
        Me.Combo_Ti.Location = New System.Drawing.Point(9, 8)
        Me.Combo_Ti.Name = "Combo_Ti"
        Me.Combo_Ti.Size = New System.Drawing.Size(121, 20)
        Me.Combo_Ti.TabIndex = 3
        '
        'Form_Ti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(231, 64)
        Me.Controls.Add(Me.Cmd_Cancel)
        Me.Controls.Add(Me.Cmd_Run)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Combo_Ti)
        Me.Name = "Form_Ti"
        Me.Text = "作図待機時間"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cmd_Cancel As System.Windows.Forms.Button
    Friend WithEvents Cmd_Run As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Combo_Ti As ComboBox
End Class
