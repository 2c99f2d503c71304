<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetting
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtPortNo = New System.Windows.Forms.TextBox
        Me.txtPHost = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkPServer = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmdSView = New System.Windows.Forms.Button
        Me.lblSaveDir = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblTempDir = New System.Windows.Forms.Label
        Me.cmdTView = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.fbDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtPortNo)
        Me.GroupBox1.Controls.Add(Me.txtPHost)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chkPServer)
        Me.GroupBox1.Location = New System.Drawing.Point(22, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(395, 111)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "インターネット接続"
        '
        'txtPortNo
        '
        Me.txtPortNo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtPortNo.Location = New System.Drawing.Point(88, 78)
        Me.txtPortNo.Name = "txtPortNo"
        Me.txtPortNo.Size = New System.Drawing.Size(55, 19)
        Me.txtPortNo.TabIndex = 2
        '
        'txtPHost
        '
        Me.txtPHost.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtPHost.Location = New System.Drawing.Point(87, 49)
        Me.txtPHost.Name = "txtPHost"
        Me.txtPHost.Size = New System.Drawing.Size(157, 19)
        Me.txtPHost.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "ポート番号"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "プロキシホスト"
        '
        'chkPServer
        '
        Me.chkPServer.AutoSize = True
        Me.chkPServer.Location = New System.Drawing.Point(19, 25)
        Me.chkPServer.Name = "chkPServer"
        Me.chkPServer.Size = New System.Drawing.Size(144, 16)
        Me.chkPServer.TabIndex = 0
        Me.chkPServer.Text = "プロキシサーバを使用する"
        Me.chkPServer.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdSView)
        Me.GroupBox2.Controls.Add(Me.lblSaveDir)
        Me.GroupBox2.Location = New System.Drawing.Point(22, 135)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(395, 64)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "保存フォルダ ( データ保存用のフォルダ )"
        '
        'cmdSView
        '
        Me.cmdSView.Location = New System.Drawing.Point(331, 22)
        Me.cmdSView.Name = "cmdSView"
        Me.cmdSView.Size = New System.Drawing.Size(52, 23)
        Me.cmdSView.TabIndex = 0
        Me.cmdSView.Text = "参照"
        Me.cmdSView.UseVisualStyleBackColor = True
        '
        'lblSaveDir
        '
        Me.lblSaveDir.Location = New System.Drawing.Point(17, 22)
        Me.lblSaveDir.Name = "lblSaveDir"
        Me.lblSaveDir.Size = New System.Drawing.Size(305, 34)
        Me.lblSaveDir.TabIndex = 0
        Me.lblSaveDir.Text = "lblSaveDir"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblTempDir)
        Me.GroupBox3.Controls.Add(Me.cmdTView)
        Me.GroupBox3.Location = New System.Drawing.Point(22, 211)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(395, 64)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "作業フォルダ ( Excel起動時に使用する )"
        '
        'lblTempDir
        '
        Me.lblTempDir.Location = New System.Drawing.Point(17, 25)
        Me.lblTempDir.Name = "lblTempDir"
        Me.lblTempDir.Size = New System.Drawing.Size(305, 31)
        Me.lblTempDir.TabIndex = 3
        Me.lblTempDir.Text = "lblTempDir"
        '
        'cmdTView
        '
        Me.cmdTView.Location = New System.Drawing.Point(331, 25)
        Me.cmdTView.Name = "cmdTView"
        Me.cmdTView.Size = New System.Drawing.Size(52, 23)
        Me.cmdTView.TabIndex = 0
        Me.cmdTView.Text = "参照"
        Me.cmdTView.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOk.Location = New System.Drawing.Point(111, 298)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(95, 23)
        Me.cmdOk.TabIndex = 0
        Me.cmdOk.Text = "設定"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(236, 298)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(95, 23)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 353)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetting"
        Me.Text = "frmSetting"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPortNo As System.Windows.Forms.TextBox
    Friend WithEvents txtPHost As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkPServer As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSView As System.Windows.Forms.Button
    Friend WithEvents lblSaveDir As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTempDir As System.Windows.Forms.Label
    Friend WithEvents cmdTView As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents fbDialog As System.Windows.Forms.FolderBrowserDialog
End Class
