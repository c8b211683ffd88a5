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
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.grpEcoFileConvert = New System.Windows.Forms.GroupBox()
        Me.txtToCHNo = New System.Windows.Forms.TextBox()
        Me.lbl06 = New System.Windows.Forms.Label()
        Me.lbl07 = New System.Windows.Forms.Label()
        Me.txtFrCHNo = New System.Windows.Forms.TextBox()
        Me.chkMakeBackup = New System.Windows.Forms.CheckBox()
        Me.lbl05 = New System.Windows.Forms.Label()
        Me.lbl04 = New System.Windows.Forms.Label()
        Me.lbl03 = New System.Windows.Forms.Label()
        Me.txtToMM = New System.Windows.Forms.TextBox()
        Me.txtToYYYY = New System.Windows.Forms.TextBox()
        Me.lbl02 = New System.Windows.Forms.Label()
        Me.txtFrMM = New System.Windows.Forms.TextBox()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.txtFrYYYY = New System.Windows.Forms.TextBox()
        Me.chkEcoFileConvert = New System.Windows.Forms.CheckBox()
        Me.btnSubmit = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.pnlMain.SuspendLayout()
        Me.grpEcoFileConvert.SuspendLayout()
        Me.SuspendLayout()
        'pnlMain
        Me.pnlMain.Controls.Add(Me.grpEcoFileConvert)
        Me.pnlMain.Location = New System.Drawing.Point(2, 5)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(462, 115)
        Me.pnlMain.TabIndex = 31
        'grpEcoFileConvert
        Me.grpEcoFileConvert.Controls.Add(Me.txtToCHNo)
        Me.grpEcoFileConvert.Controls.Add(Me.lbl06)
        Me.grpEcoFileConvert.Controls.Add(Me.lbl07)
        Me.grpEcoFileConvert.Controls.Add(Me.txtFrCHNo)
        Me.grpEcoFileConvert.Controls.Add(Me.chkMakeBackup)
        Me.grpEcoFileConvert.Controls.Add(Me.lbl05)
        Me.grpEcoFileConvert.Controls.Add(Me.lbl04)
        Me.grpEcoFileConvert.Controls.Add(Me.lbl03)
        Me.grpEcoFileConvert.Controls.Add(Me.txtToMM)
        Me.grpEcoFileConvert.Controls.Add(Me.txtToYYYY)
        Me.grpEcoFileConvert.Controls.Add(Me.lbl02)
        Me.grpEcoFileConvert.Controls.Add(Me.txtFrMM)
        Me.grpEcoFileConvert.Controls.Add(Me.lbl01)
        Me.grpEcoFileConvert.Controls.Add(Me.txtFrYYYY)
        Me.grpEcoFileConvert.Controls.Add(Me.chkEcoFileConvert)
        Me.grpEcoFileConvert.ForeColor = System.Drawing.Color.White
        Me.grpEcoFileConvert.Location = New System.Drawing.Point(7, 2)
        Me.grpEcoFileConvert.Name = "grpEcoFileConvert"
        Me.grpEcoFileConvert.Size = New System.Drawing.Size(448, 109)
        Me.grpEcoFileConvert.TabIndex = 32
        Me.grpEcoFileConvert.TabStop = False
        Me.grpEcoFileConvert.Text = "Ecoデータファイル変換"
        'txtToCHNo
        Me.txtToCHNo.Location = New System.Drawing.Point(226, 52)
        Me.txtToCHNo.Name = "txtToCHNo"
        Me.txtToCHNo.Size = New System.Drawing.Size(29, 23)
        Me.txtToCHNo.TabIndex = 6
        Me.txtToCHNo.Text = "99"
        Me.txtToCHNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lbl06
        Me.lbl06.AutoSize = True
        Me.lbl06.Location = New System.Drawing.Point(127, 56)
        Me.lbl06.Name = "lbl06"
        Me.lbl06.Size = New System.Drawing.Size(32, 16)
        Me.lbl06.TabIndex = 13
        Me.lbl06.Text = "CH#"
        'lbl07
        Me.lbl07.AutoSize = True
        Me.lbl07.Location = New System.Drawing.Point(199, 56)
        Me.lbl07.Name = "lbl07"
        Me.lbl07.Size = New System.Drawing.Size(24, 16)
        Me.lbl07.TabIndex = 12
        Me.lbl07.Text = "～"
        'txtFrCHNo
        Me.txtFrCHNo.Location = New System.Drawing.Point(162, 52)
        Me.txtFrCHNo.Name = "txtFrCHNo"
        Me.txtFrCHNo.Size = New System.Drawing.Size(29, 23)
        Me.txtFrCHNo.TabIndex = 5
        Me.txtFrCHNo.Text = "99"
        Me.txtFrCHNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'chkMakeBackup
        Me.chkMakeBackup.AutoSize = True
        Me.chkMakeBackup.Location = New System.Drawing.Point(127, 81)
        Me.chkMakeBackup.Name = "chkMakeBackup"
        Me.chkMakeBackup.Size = New System.Drawing.Size(219, 20)
        Me.chkMakeBackup.TabIndex = 7
        Me.chkMakeBackup.Text = "バックアップファイル作成"
        Me.chkMakeBackup.UseVisualStyleBackColor = True
        'lbl05
        Me.lbl05.AutoSize = True
        Me.lbl05.Location = New System.Drawing.Point(392, 26)
        Me.lbl05.Name = "lbl05"
        Me.lbl05.Size = New System.Drawing.Size(24, 16)
        Me.lbl05.TabIndex = 9
        Me.lbl05.Text = "月"
        'lbl04
        Me.lbl04.AutoSize = True
        Me.lbl04.Location = New System.Drawing.Point(332, 26)
        Me.lbl04.Name = "lbl04"
        Me.lbl04.Size = New System.Drawing.Size(24, 16)
        Me.lbl04.TabIndex = 8
        Me.lbl04.Text = "年"
        'lbl03
        Me.lbl03.AutoSize = True
        Me.lbl03.Location = New System.Drawing.Point(253, 27)
        Me.lbl03.Name = "lbl03"
        Me.lbl03.Size = New System.Drawing.Size(24, 16)
        Me.lbl03.TabIndex = 7
        Me.lbl03.Text = "～"
        'txtToMM
        Me.txtToMM.Location = New System.Drawing.Point(357, 22)
        Me.txtToMM.Name = "txtToMM"
        Me.txtToMM.Size = New System.Drawing.Size(29, 23)
        Me.txtToMM.TabIndex = 4
        Me.txtToMM.Text = "99"
        Me.txtToMM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'txtToYYYY
        Me.txtToYYYY.Location = New System.Drawing.Point(282, 22)
        Me.txtToYYYY.Name = "txtToYYYY"
        Me.txtToYYYY.Size = New System.Drawing.Size(46, 23)
        Me.txtToYYYY.TabIndex = 3
        Me.txtToYYYY.Text = "9999"
        Me.txtToYYYY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lbl02
        Me.lbl02.AutoSize = True
        Me.lbl02.Location = New System.Drawing.Point(230, 26)
        Me.lbl02.Name = "lbl02"
        Me.lbl02.Size = New System.Drawing.Size(24, 16)
        Me.lbl02.TabIndex = 4
        Me.lbl02.Text = "月"
        'txtFrMM
        Me.txtFrMM.Location = New System.Drawing.Point(202, 22)
        Me.txtFrMM.Name = "txtFrMM"
        Me.txtFrMM.Size = New System.Drawing.Size(29, 23)
        Me.txtFrMM.TabIndex = 2
        Me.txtFrMM.Text = "99"
        Me.txtFrMM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lbl01
        Me.lbl01.AutoSize = True
        Me.lbl01.Location = New System.Drawing.Point(177, 26)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(24, 16)
        Me.lbl01.TabIndex = 2
        Me.lbl01.Text = "年"
        'txtFrYYYY
        Me.txtFrYYYY.Location = New System.Drawing.Point(127, 22)
        Me.txtFrYYYY.Name = "txtFrYYYY"
        Me.txtFrYYYY.Size = New System.Drawing.Size(46, 23)
        Me.txtFrYYYY.TabIndex = 1
        Me.txtFrYYYY.Text = "9999"
        Me.txtFrYYYY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'chkEcoFileConvert
        Me.chkEcoFileConvert.AutoSize = True
        Me.chkEcoFileConvert.Location = New System.Drawing.Point(22, 27)
        Me.chkEcoFileConvert.Name = "chkEcoFileConvert"
        Me.chkEcoFileConvert.Size = New System.Drawing.Size(15, 14)
        Me.chkEcoFileConvert.TabIndex = 0
        Me.chkEcoFileConvert.UseVisualStyleBackColor = True
        'btnSubmit
        Me.btnSubmit.BackColor = System.Drawing.Color.Red
        Me.btnSubmit.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSubmit.ForeColor = System.Drawing.Color.White
        Me.btnSubmit.Location = New System.Drawing.Point(338, 118)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(124, 41)
        Me.btnSubmit.TabIndex = 21
        Me.btnSubmit.Text = "決定"
        Me.btnSubmit.UseVisualStyleBackColor = False
        'btnCancel
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(4, 118)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(165, 41)
        Me.btnCancel.TabIndex = 22
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = False
        'lblMsg
        Me.lblMsg.BackColor = System.Drawing.Color.White
        Me.lblMsg.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMsg.Location = New System.Drawing.Point(1, 160)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(467, 14)
        Me.lblMsg.TabIndex = 3
        Me.lblMsg.Text = "123456789012345678901234567890"
        'FrmMain
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(469, 175)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSubmit)
        Me.Controls.Add(Me.pnlMain)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmMain"
        Me.Text = "旧フォーマットへデータ変換"
        Me.pnlMain.ResumeLayout(False)
        Me.grpEcoFileConvert.ResumeLayout(False)
        Me.grpEcoFileConvert.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents grpEcoFileConvert As System.Windows.Forms.GroupBox
    Friend WithEvents lbl05 As System.Windows.Forms.Label
    Friend WithEvents lbl04 As System.Windows.Forms.Label
    Friend WithEvents lbl03 As System.Windows.Forms.Label
    Friend WithEvents txtToMM As System.Windows.Forms.TextBox
    Friend WithEvents txtToYYYY As System.Windows.Forms.TextBox
    Friend WithEvents lbl02 As System.Windows.Forms.Label
    Friend WithEvents txtFrMM As System.Windows.Forms.TextBox
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents txtFrYYYY As System.Windows.Forms.TextBox
    Friend WithEvents chkEcoFileConvert As System.Windows.Forms.CheckBox
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents chkMakeBackup As System.Windows.Forms.CheckBox
    Friend WithEvents txtToCHNo As System.Windows.Forms.TextBox
    Friend WithEvents lbl06 As System.Windows.Forms.Label
    Friend WithEvents lbl07 As System.Windows.Forms.Label
    Friend WithEvents txtFrCHNo As System.Windows.Forms.TextBox

End Class
