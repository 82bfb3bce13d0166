Imports Shinsa10ChouhyouLib.ChouhyouCommon
Imports Shinsa10CalcLib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Sinsa10PreviewForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Left Nothing until a caller assigns it, since the form never creates this array itself.
    ''' </summary>
    Public PrintData() As ChouhyouStruct.StruPrintOutData
    Public Landscape As Boolean = False
    ''' <summary>
    ''' Supplies the bsVal conversion that PageNo uses in both directions between the page box text
    ''' and an integer.
    ''' </summary>
    Dim cc As New BsCommon

    Dim intPageNumber As Integer = 0
    Dim intMaxPageNumber As Integer = 0
    ''' <summary>
    ''' Holds 33 codes, ascending except for 990 at the end. The first 33 entries of
    ''' arrayKoshuCode_TaKeikaAdd match it index for index, so a loop over either array sees the
    ''' same code at the same position up to index 32.
    ''' </summary>
    Dim arrayKoshuCode() As Integer = {10, 11, 20, 30, 40, 50, 51, 60, 70, 80, 90, 100, 110, 111, 120, 130, 140,
                          150, 160, 170, 180, 190, 200, 210, 220, 230, 240, 250, 260, 270, 280, 290, 990}
    ''' <summary>
    ''' Holds the same codes in the same order as arrayKoshuCode, with 970 added at the end. When a
    ''' code is added to one list, keep the other in step.
    ''' </summary>
    Dim arrayKoshuCode_TaKeikaAdd() As Integer = {10, 11, 20, 30, 40, 50, 51, 60, 70, 80, 90, 100, 110, 111, 120, 130, 140,
                          150, 160, 170, 180, 190, 200, 210, 220, 230, 240, 250, 260, 270, 280, 290, 990, 970}
    ''' <summary>
    ''' Every code here also appears in both code arrays above.
    ''' </summary>
    Dim lstIgnoreKoshuCode As New List(Of Integer)(New Integer() {11, 51, 111, 990})

    ''' <summary>
    ''' Filled only through the write-only Keisan property, so it stays Nothing until a caller sets
    ''' it.
    ''' </summary>
    Private _Keisan As KeisanHoujin
    Private _IsSimulatonMode As Boolean = False '@020
    Private _IsFscalYearCheck As Boolean = False '@026
    Private _AppName As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is created only when the designer needs one, so it can be
        ' Nothing. It is released only on the explicit dispose path.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even if disposing the components
            ' throws.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Sinsa10PreviewForm))
        Me.PrintControl1 = New Musashi.RprtNET.PrintControl()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TextBoxPageNo = New System.Windows.Forms.TextBox()
        Me.ButtonPageSetting = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumericUpDownToPage = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumericUpDownFromPage = New System.Windows.Forms.NumericUpDown()
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonNextPage = New System.Windows.Forms.Button()
        Me.ButtonPrevPage = New System.Windows.Forms.Button()
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl()
        Me.Panel1.SuspendLayout()
        CType(Me.NumericUpDownToPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownFromPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TextBoxPageNo)
        Me.Panel1.Controls.Add(Me.ButtonPageSetting)
        Me.Panel1.Controls.Add(Me.ButtonClose)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.NumericUpDownToPage)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.NumericUpDownFromPage)
        Me.Panel1.Controls.Add(Me.ButtonPrint)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.TrackBar1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.ButtonNextPage)
        Me.Panel1.Controls.Add(Me.ButtonPrevPage)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(792, 78)
        Me.Panel1.TabIndex = 1
        '
        'TextBoxPageNo
        '
        Me.TextBoxPageNo.Enabled = False
        Me.TextBoxPageNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxPageNo.Location = New System.Drawing.Point(136, 5)
        Me.TextBoxPageNo.Name = "TextBoxPageNo"
        Me.TextBoxPageNo.Size = New System.Drawing.Size(39, 26)
        Me.TextBoxPageNo.TabIndex = 13
        Me.TextBoxPageNo.Text = "999"
        Me.TextBoxPageNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonPageSetting
        '
        Me.ButtonPageSetting.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonPageSetting.Location = New System.Drawing.Point(554, 9)
        Me.ButtonPageSetting.Name = "ButtonPageSetting"
        Me.ButtonPageSetting.Size = New System.Drawing.Size(79, 53)
        Me.ButtonPageSetting.TabIndex = 2
        Me.ButtonPageSetting.Text = "プリンタ設定"
        Me.ButtonPageSetting.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(638, 9)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(79, 53)
        Me.ButtonClose.TabIndex = 3
        Me.ButtonClose.Text = "閉じる"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(373, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 15)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "～"
        '
        'NumericUpDownToPage
        '
        Me.NumericUpDownToPage.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumericUpDownToPage.Location = New System.Drawing.Point(400, 5)
        Me.NumericUpDownToPage.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDownToPage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownToPage.Name = "NumericUpDownToPage"
        Me.NumericUpDownToPage.Size = New System.Drawing.Size(49, 26)
        Me.NumericUpDownToPage.TabIndex = 9
        Me.NumericUpDownToPage.TabStop = False
        Me.NumericUpDownToPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownToPage.Value = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(219, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 15)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "ページ範囲："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'NumericUpDownFromPage
        '
        Me.NumericUpDownFromPage.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumericUpDownFromPage.Location = New System.Drawing.Point(322, 5)
        Me.NumericUpDownFromPage.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDownFromPage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownFromPage.Name = "NumericUpDownFromPage"
        Me.NumericUpDownFromPage.Size = New System.Drawing.Size(49, 26)
        Me.NumericUpDownFromPage.TabIndex = 7
        Me.NumericUpDownFromPage.TabStop = False
        Me.NumericUpDownFromPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownFromPage.Value = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'ButtonPrint
        '
        Me.ButtonPrint.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonPrint.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonPrint.Location = New System.Drawing.Point(470, 8)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(79, 53)
        Me.ButtonPrint.TabIndex = 1
        Me.ButtonPrint.Text = "印刷"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "拡大・縮小："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TrackBar1
        '
        Me.TrackBar1.LargeChange = 30
        Me.TrackBar1.Location = New System.Drawing.Point(115, 33)
        Me.TrackBar1.Maximum = 200
        Me.TrackBar1.Minimum = 20
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(207, 42)
        Me.TrackBar1.SmallChange = 30
        Me.TrackBar1.TabIndex = 0
        Me.TrackBar1.TickFrequency = 10
        Me.TrackBar1.Value = 70
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 15)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "ページ番号："
        '
        'ButtonNextPage
        '
        Me.ButtonNextPage.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonNextPage.Location = New System.Drawing.Point(177, 4)
        Me.ButtonNextPage.Name = "ButtonNextPage"
        Me.ButtonNextPage.Size = New System.Drawing.Size(20, 28)
        Me.ButtonNextPage.TabIndex = 1
        Me.ButtonNextPage.TabStop = False
        Me.ButtonNextPage.Text = ">"
        Me.ButtonNextPage.UseVisualStyleBackColor = True
        '
        'ButtonPrevPage
        '
        Me.ButtonPrevPage.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonPrevPage.Location = New System.Drawing.Point(114, 4)
        Me.ButtonPrevPage.Name = "ButtonPrevPage"
        Me.ButtonPrevPage.Size = New System.Drawing.Size(20, 27)
        Me.ButtonPrevPage.TabIndex = 0
        Me.ButtonPrevPage.TabStop = False
        Me.ButtonPrevPage.Text = "<"
        Me.ButtonPrevPage.UseVisualStyleBackColor = True
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.AutoZoom = False
        Me.PrintPreviewControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPreviewControl1.Document = Me.PrintDocument1
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(0, 78)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(792, 493)
        Me.PrintPreviewControl1.TabIndex = 2
        Me.PrintPreviewControl1.UseAntiAlias = True
        Me.PrintPreviewControl1.Zoom = 1.0R
        '
        'Sinsa10PreviewForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 571)
        Me.Controls.Add(Me.PrintPreviewControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Sinsa10PreviewForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "印刷プレビュー"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NumericUpDownToPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownFromPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PrintControl1 As Musashi.RprtNET.PrintControl
    ''' <summary>
    ''' PrintDialog1 and PrintPreviewControl1 both point at this one document, so printer settings
    ''' chosen in the dialog apply to the same document the preview renders.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ButtonNextPage As System.Windows.Forms.Button
    Friend WithEvents ButtonPrevPage As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents ButtonPrint As System.Windows.Forms.Button
    ''' <summary>
    ''' Both page-range boxes allow 1 to 999 and start at 999.
    ''' </summary>
    Friend WithEvents NumericUpDownFromPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownToPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonPageSetting As System.Windows.Forms.Button
    ''' <summary>
    ''' Starts as "999" and is disabled, so its text changes only through the PageNo setter.
    ''' </summary>
    Friend WithEvents TextBoxPageNo As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Reads and writes the page box text through cc.bsVal with 1 as the second argument, so the
    ''' page number survives only as text.
    ''' </summary>
    Private Property PageNo() As Integer
        Get
            ' The current page number is stored only as the text of TextBoxPageNo. That box is
            ' disabled in the designer, so the user cannot type into it.
            Return cc.bsVal(Me.TextBoxPageNo.Text, 1)
        End Get
        Set(value As Integer)
            ' The value goes through bsVal before CStr, so the box holds whatever bsVal returns
            ' for it rather than the raw argument.
            Me.TextBoxPageNo.Text = CStr(cc.bsVal(value, 1))
        End Set
    End Property

    ''' <summary>
    ''' Write-only: the value is kept in _Keisan for use inside the form and cannot be read back
    ''' from outside.
    ''' </summary>
    Public WriteOnly Property Keisan As KeisanHoujin
        Set(value As KeisanHoujin)
            ' Stores the reference with no check, so Nothing is accepted.
            _Keisan = value
        End Set
    End Property

End Class
