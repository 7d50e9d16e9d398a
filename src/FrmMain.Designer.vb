<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Me.btn_1 = New System.Windows.Forms.Button()
        Me.txtAppRootPath = New System.Windows.Forms.TextBox()
        Me.btn_2 = New System.Windows.Forms.Button()
        Me.txtOriginalFilePathList = New System.Windows.Forms.TextBox()
        Me.btn_3 = New System.Windows.Forms.Button()
        Me.txtIgnorePathList = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btn_4 = New System.Windows.Forms.Button()
        Me.txtLocalPathList = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btn_5 = New System.Windows.Forms.Button()
        Me.txtExecuteResult = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label0 = New System.Windows.Forms.Label()
        Me.btn_0 = New System.Windows.Forms.Button()
        Me.txtAuthKey = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_1
        '
        Me.btn_1.Location = New System.Drawing.Point(12, 17)
        Me.btn_1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btn_1.Name = "btn_1"
        Me.btn_1.Size = New System.Drawing.Size(270, 30)
        Me.btn_1.TabIndex = 0
        Me.btn_1.Text = "1.インストール先のパス取得"
        Me.btn_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_1.UseVisualStyleBackColor = True
        '
        'txtAppRootPath
        '
        Me.txtAppRootPath.Location = New System.Drawing.Point(38, 57)
        Me.txtAppRootPath.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtAppRootPath.Name = "txtAppRootPath"
        Me.txtAppRootPath.ReadOnly = True
        Me.txtAppRootPath.Size = New System.Drawing.Size(494, 22)
        Me.txtAppRootPath.TabIndex = 1
        '
        'btn_2
        '
        Me.btn_2.Location = New System.Drawing.Point(14, 15)
        Me.btn_2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btn_2.Name = "btn_2"
        Me.btn_2.Size = New System.Drawing.Size(338, 30)
        Me.btn_2.TabIndex = 0
        Me.btn_2.Text = "2.配布用のパスとハッシュ値を取得"
        Me.btn_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_2.UseVisualStyleBackColor = True
        '
        'txtOriginalFilePathList
        '
        Me.txtOriginalFilePathList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtOriginalFilePathList.Location = New System.Drawing.Point(38, 72)
        Me.txtOriginalFilePathList.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtOriginalFilePathList.Multiline = True
        Me.txtOriginalFilePathList.Name = "txtOriginalFilePathList"
        Me.txtOriginalFilePathList.ReadOnly = True
        Me.txtOriginalFilePathList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOriginalFilePathList.Size = New System.Drawing.Size(352, 96)
        Me.txtOriginalFilePathList.TabIndex = 1
        '
        'btn_3
        '
        Me.btn_3.Location = New System.Drawing.Point(12, 12)
        Me.btn_3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btn_3.Name = "btn_3"
        Me.btn_3.Size = New System.Drawing.Size(338, 30)
        Me.btn_3.TabIndex = 0
        Me.btn_3.Text = "3.同期しない除外ファイルリストを取得"
        Me.btn_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_3.UseVisualStyleBackColor = True
        '
        'txtIgnorePathList
        '
        Me.txtIgnorePathList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtIgnorePathList.Location = New System.Drawing.Point(38, 57)
        Me.txtIgnorePathList.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtIgnorePathList.Multiline = True
        Me.txtIgnorePathList.Name = "txtIgnorePathList"
        Me.txtIgnorePathList.ReadOnly = True
        Me.txtIgnorePathList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtIgnorePathList.Size = New System.Drawing.Size(352, 102)
        Me.txtIgnorePathList.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btn_1)
        Me.Panel1.Controls.Add(Me.txtAppRootPath)
        Me.Panel1.Location = New System.Drawing.Point(10, 143)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(409, 97)
        Me.Panel1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(231, 17)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(162, 30)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "処理時間：fff ms"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.btn_2)
        Me.Panel2.Controls.Add(Me.txtOriginalFilePathList)
        Me.Panel2.Location = New System.Drawing.Point(10, 255)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(405, 175)
        Me.Panel2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(232, 15)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(156, 30)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "処理時間：fff ms"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.btn_3)
        Me.Panel3.Controls.Add(Me.txtIgnorePathList)
        Me.Panel3.Location = New System.Drawing.Point(10, 448)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(405, 168)
        Me.Panel3.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(229, 12)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(158, 30)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "処理時間：fff ms"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.btn_4)
        Me.Panel4.Controls.Add(Me.txtLocalPathList)
        Me.Panel4.Location = New System.Drawing.Point(10, 637)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(405, 197)
        Me.Panel4.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Location = New System.Drawing.Point(229, 15)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(158, 22)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "処理時間：fff ms"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_4
        '
        Me.btn_4.Location = New System.Drawing.Point(14, 15)
        Me.btn_4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btn_4.Name = "btn_4"
        Me.btn_4.Size = New System.Drawing.Size(338, 30)
        Me.btn_4.TabIndex = 0
        Me.btn_4.Text = "4.ローカルのファイルパスとハッシュ値を取得"
        Me.btn_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_4.UseVisualStyleBackColor = True
        '
        'txtLocalPathList
        '
        Me.txtLocalPathList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtLocalPathList.Location = New System.Drawing.Point(38, 57)
        Me.txtLocalPathList.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtLocalPathList.Multiline = True
        Me.txtLocalPathList.Name = "txtLocalPathList"
        Me.txtLocalPathList.ReadOnly = True
        Me.txtLocalPathList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLocalPathList.Size = New System.Drawing.Size(352, 119)
        Me.txtLocalPathList.TabIndex = 1
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.btn_5)
        Me.Panel5.Controls.Add(Me.txtExecuteResult)
        Me.Panel5.Location = New System.Drawing.Point(10, 860)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(405, 177)
        Me.Panel5.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Location = New System.Drawing.Point(232, 15)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(156, 30)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "処理時間：fff ms"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_5
        '
        Me.btn_5.Location = New System.Drawing.Point(12, 15)
        Me.btn_5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btn_5.Name = "btn_5"
        Me.btn_5.Size = New System.Drawing.Size(338, 30)
        Me.btn_5.TabIndex = 0
        Me.btn_5.Text = "5.配布ファイルとローカルの突き合わせとダウンロード"
        Me.btn_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_5.UseVisualStyleBackColor = True
        '
        'txtExecuteResult
        '
        Me.txtExecuteResult.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtExecuteResult.Location = New System.Drawing.Point(38, 58)
        Me.txtExecuteResult.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtExecuteResult.Multiline = True
        Me.txtExecuteResult.Name = "txtExecuteResult"
        Me.txtExecuteResult.ReadOnly = True
        Me.txtExecuteResult.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtExecuteResult.Size = New System.Drawing.Size(352, 119)
        Me.txtExecuteResult.TabIndex = 1
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label0)
        Me.Panel6.Controls.Add(Me.btn_0)
        Me.Panel6.Controls.Add(Me.txtAuthKey)
        Me.Panel6.Location = New System.Drawing.Point(10, 22)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(580, 107)
        Me.Panel6.TabIndex = 7
        '
        'Label0
        '
        Me.Label0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label0.Location = New System.Drawing.Point(402, 13)
        Me.Label0.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(162, 30)
        Me.Label0.TabIndex = 2
        Me.Label0.Text = "処理時間：fff ms"
        Me.Label0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_0
        '
        Me.btn_0.Location = New System.Drawing.Point(12, 13)
        Me.btn_0.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btn_0.Name = "btn_0"
        Me.btn_0.Size = New System.Drawing.Size(270, 30)
        Me.btn_0.TabIndex = 0
        Me.btn_0.Text = "0.アプリケーションの認証キー取得"
        Me.btn_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_0.UseVisualStyleBackColor = True
        '
        'txtAuthKey
        '
        Me.txtAuthKey.Location = New System.Drawing.Point(38, 62)
        Me.txtAuthKey.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtAuthKey.Name = "txtAuthKey"
        Me.txtAuthKey.ReadOnly = True
        Me.txtAuthKey.Size = New System.Drawing.Size(494, 22)
        Me.txtAuthKey.TabIndex = 1
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(734, 543)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "FrmMain"
        Me.Text = "Form1"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btn_1 As Button
    Friend WithEvents txtAppRootPath As TextBox
    Friend WithEvents btn_2 As Button
    Friend WithEvents txtOriginalFilePathList As TextBox
    Friend WithEvents btn_3 As Button
    Friend WithEvents txtIgnorePathList As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents btn_4 As Button
    Friend WithEvents txtLocalPathList As TextBox
    Friend WithEvents Panel5 As Panel
    Friend WithEvents btn_5 As Button
    Friend WithEvents txtExecuteResult As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Label0 As Label
    Friend WithEvents btn_0 As Button
    Friend WithEvents txtAuthKey As TextBox
End Class
