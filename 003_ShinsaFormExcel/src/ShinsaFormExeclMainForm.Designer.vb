<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShinsaFormExeclMainForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShinsaFormExeclMainForm))
        Me.FileOpenButton = New System.Windows.Forms.Button
        Me.FilePathTextBox = New System.Windows.Forms.TextBox
        Me.FaileLabel = New System.Windows.Forms.Label
        Me.ExportExecuteButton = New System.Windows.Forms.Button
        Me.CloseMe = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'FileOpenButton
        '
        Me.FileOpenButton.Location = New System.Drawing.Point(414, 10)
        Me.FileOpenButton.Name = "FileOpenButton"
        Me.FileOpenButton.Size = New System.Drawing.Size(75, 23)
        Me.FileOpenButton.TabIndex = 0
        Me.FileOpenButton.Text = "参照"
        Me.FileOpenButton.UseVisualStyleBackColor = True
        '
        'FilePathTextBox
        '
        Me.FilePathTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.FilePathTextBox.Location = New System.Drawing.Point(86, 12)
        Me.FilePathTextBox.Name = "FilePathTextBox"
        Me.FilePathTextBox.ReadOnly = True
        Me.FilePathTextBox.Size = New System.Drawing.Size(322, 19)
        Me.FilePathTextBox.TabIndex = 1
        '
        'FaileLabel
        '
        Me.FaileLabel.AutoSize = True
        Me.FaileLabel.Location = New System.Drawing.Point(13, 15)
        Me.FaileLabel.Name = "FaileLabel"
        Me.FaileLabel.Size = New System.Drawing.Size(69, 12)
        Me.FaileLabel.TabIndex = 2
        Me.FaileLabel.Text = "Excelファイル:"
        '
        'ExportExecuteButton
        '
        Me.ExportExecuteButton.Enabled = False
        Me.ExportExecuteButton.Location = New System.Drawing.Point(15, 43)
        Me.ExportExecuteButton.Name = "ExportExecuteButton"
        Me.ExportExecuteButton.Size = New System.Drawing.Size(474, 45)
        Me.ExportExecuteButton.TabIndex = 3
        Me.ExportExecuteButton.Text = "書き込み実行"
        Me.ExportExecuteButton.UseVisualStyleBackColor = True
        '
        'CloseMe
        '
        Me.CloseMe.Location = New System.Drawing.Point(15, 96)
        Me.CloseMe.Name = "CloseMe"
        Me.CloseMe.Size = New System.Drawing.Size(474, 23)
        Me.CloseMe.TabIndex = 4
        Me.CloseMe.Text = "終了"
        Me.CloseMe.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(15, 122)
        Me.ProgressBar1.Maximum = 4
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(474, 13)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 5
        Me.ProgressBar1.Visible = False
        '
        'ShinsaFormExeclMainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(501, 139)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.CloseMe)
        Me.Controls.Add(Me.ExportExecuteButton)
        Me.Controls.Add(Me.FaileLabel)
        Me.Controls.Add(Me.FilePathTextBox)
        Me.Controls.Add(Me.FileOpenButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ShinsaFormExeclMainForm"
        Me.Text = "CIIC分析パックExcel移行(Ver.4.80用)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FileOpenButton As System.Windows.Forms.Button
    Friend WithEvents FilePathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FaileLabel As System.Windows.Forms.Label
    Friend WithEvents ExportExecuteButton As System.Windows.Forms.Button
    Friend WithEvents CloseMe As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar

End Class
