<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CiicExcelOutCheckForm
    Inherits System.Windows.Forms.Form

    'Form は dispose をオーバーライドして、コンポーネントの一覧をクリーンアップします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CiicExcelOutCheckForm))
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ListViewResult = New System.Windows.Forms.ListView()
        Me.ColumnReport = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnCheckItem = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnInputData = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnCalicData = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnJudge = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(393, 429)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 32)
        Me.ButtonClose.TabIndex = 2
        Me.ButtonClose.Text = "閉じる"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ListViewResult
        '
        Me.ListViewResult.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnReport, Me.ColumnCheckItem, Me.ColumnInputData, Me.ColumnCalicData, Me.ColumnJudge})
        Me.ListViewResult.FullRowSelect = True
        Me.ListViewResult.GridLines = True
        Me.ListViewResult.Location = New System.Drawing.Point(12, 12)
        Me.ListViewResult.Name = "ListViewResult"
        Me.ListViewResult.Size = New System.Drawing.Size(842, 411)
        Me.ListViewResult.TabIndex = 4
        Me.ListViewResult.UseCompatibleStateImageBehavior = False
        Me.ListViewResult.View = System.Windows.Forms.View.Details
        '
        'ColumnReport
        '
        Me.ColumnReport.Text = "帳票"
        Me.ColumnReport.Width = 150
        '
        'ColumnCheckItem
        '
        Me.ColumnCheckItem.Text = "確認項目"
        Me.ColumnCheckItem.Width = 220
        '
        'ColumnInputData
        '
        Me.ColumnInputData.Text = "入力数値"
        Me.ColumnInputData.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnInputData.Width = 200
        '
        'ColumnCalicData
        '
        Me.ColumnCalicData.Text = "計算数値"
        Me.ColumnCalicData.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnCalicData.Width = 200
        '
        'ColumnJudge
        '
        Me.ColumnJudge.Text = "判断"
        Me.ColumnJudge.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnJudge.Width = 50
        '
        'CiicExcelOutCheckForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(865, 473)
        Me.Controls.Add(Me.ListViewResult)
        Me.Controls.Add(Me.ButtonClose)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CiicExcelOutCheckForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CIICエクセル移行チェック"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ListViewResult As System.Windows.Forms.ListView
    Friend WithEvents ColumnReport As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnCheckItem As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnInputData As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnCalicData As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnJudge As System.Windows.Forms.ColumnHeader
End Class
