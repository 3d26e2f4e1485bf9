<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = "1. 選擇(Select)：選取圖片，若想獲得最好效果請使用500*500以內的bmp檔；超過最大寬度/高度的圖片會等比例縮小。" & vbCrLf & _
            "2. 在下方文字框輸入要使用的字，按 分析(Analyze) 建立對照表；拖動 對比度 滑桿可調整對比度(低<->高)。" & vbCrLf & _
            "3. 轉換(Convert)：將圖片轉為文字，結果存於 Result.txt 並以記事本開啟；請至記事本 格式->字型->大小改為1或3(推薦)。" & vbCrLf & _
            "4. 複製(Copy)：複製轉換後的文字。" & vbCrLf & _
            "5. 更改極限(Boarder)：更改最大寬度/高度(預設為500)，若調太大速度會十分緩慢!" & vbCrLf & _
            "6. 設計者(Designer)：開啟設計者的網頁。"
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 140)
        Me.Controls.Add(Me.TextBox1)
        Me.Name = "Form2"
        Me.Text = "使用說明"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

End Class
