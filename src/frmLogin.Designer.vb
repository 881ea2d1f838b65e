<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.txtUID = New ZenvaVex.CustomControl.cctTextBox
        Me.txtPWD = New ZenvaVex.CustomControl.cctTextBox
        Me.txtDBN = New ZenvaVex.CustomControl.cctTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdLogin = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtUID
        '
        Me.txtUID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtUID.BlackList = ""
        Me.txtUID.clrError = System.Drawing.Color.Pink
        Me.txtUID.clrGotFocus = System.Drawing.Color.Yellow
        Me.txtUID.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.txtUID.FormatString = ""
        Me.txtUID.Location = New System.Drawing.Point(131, 12)
        Me.txtUID.MaxDate = New Date(9999, 12, 31, 0, 0, 0, 0)
        Me.txtUID.MaxFigure = 7
        Me.txtUID.MaxLength = 30
        Me.txtUID.MaxTime = New Date(1, 1, 1, 23, 59, 59, 0)
        Me.txtUID.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.txtUID.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtUID.MinTime = New Date(CType(0, Long))
        Me.txtUID.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.txtUID.Name = "txtUID"
        Me.txtUID.Size = New System.Drawing.Size(217, 20)
        Me.txtUID.StyleMode = ZenvaVex.CustomControl.cctTextBox.genm_StyleMode.MEMOS_OR_CHARACTER_EDIT_FIELDS
        Me.txtUID.TabIndex = 0
        Me.txtUID.Value = ""
        Me.txtUID.WhiteList = ""
        '
        'txtPWD
        '
        Me.txtPWD.BlackList = ""
        Me.txtPWD.clrError = System.Drawing.Color.Pink
        Me.txtPWD.clrGotFocus = System.Drawing.Color.Yellow
        Me.txtPWD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.txtPWD.FormatString = ""
        Me.txtPWD.Location = New System.Drawing.Point(131, 38)
        Me.txtPWD.MaxDate = New Date(9999, 12, 31, 0, 0, 0, 0)
        Me.txtPWD.MaxFigure = 7
        Me.txtPWD.MaxLength = 30
        Me.txtPWD.MaxTime = New Date(1, 1, 1, 23, 59, 59, 0)
        Me.txtPWD.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.txtPWD.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtPWD.MinTime = New Date(CType(0, Long))
        Me.txtPWD.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.txtPWD.Name = "txtPWD"
        Me.txtPWD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPWD.Size = New System.Drawing.Size(217, 20)
        Me.txtPWD.StyleMode = ZenvaVex.CustomControl.cctTextBox.genm_StyleMode.MEMOS_OR_CHARACTER_EDIT_FIELDS
        Me.txtPWD.TabIndex = 1
        Me.txtPWD.Value = ""
        Me.txtPWD.WhiteList = ""
        '
        'txtDBN
        '
        Me.txtDBN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDBN.BlackList = ""
        Me.txtDBN.clrError = System.Drawing.Color.Pink
        Me.txtDBN.clrGotFocus = System.Drawing.Color.Yellow
        Me.txtDBN.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.txtDBN.FormatString = ""
        Me.txtDBN.Location = New System.Drawing.Point(131, 64)
        Me.txtDBN.MaxDate = New Date(9999, 12, 31, 0, 0, 0, 0)
        Me.txtDBN.MaxFigure = 7
        Me.txtDBN.MaxLength = 30
        Me.txtDBN.MaxTime = New Date(1, 1, 1, 23, 59, 59, 0)
        Me.txtDBN.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.txtDBN.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtDBN.MinTime = New Date(CType(0, Long))
        Me.txtDBN.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.txtDBN.Name = "txtDBN"
        Me.txtDBN.Size = New System.Drawing.Size(217, 20)
        Me.txtDBN.StyleMode = ZenvaVex.CustomControl.cctTextBox.genm_StyleMode.MEMOS_OR_CHARACTER_EDIT_FIELDS
        Me.txtDBN.TabIndex = 2
        Me.txtDBN.Value = ""
        Me.txtDBN.WhiteList = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "ユーザー名"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "パスワード"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "データベース名"
        '
        'cmdLogin
        '
        Me.cmdLogin.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdLogin.Location = New System.Drawing.Point(16, 98)
        Me.cmdLogin.Name = "cmdLogin"
        Me.cmdLogin.Size = New System.Drawing.Size(75, 23)
        Me.cmdLogin.TabIndex = 6
        Me.cmdLogin.Text = "ログイン"
        Me.cmdLogin.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(273, 98)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(363, 132)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdLogin)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtDBN)
        Me.Controls.Add(Me.txtPWD)
        Me.Controls.Add(Me.txtUID)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLogin"
        Me.Text = "frmLogin"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtUID As ZenvaVex.CustomControl.cctTextBox
    Friend WithEvents txtPWD As ZenvaVex.CustomControl.cctTextBox
    Friend WithEvents txtDBN As ZenvaVex.CustomControl.cctTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdLogin As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
