<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_OS_Info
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_OS_Info))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbl_osInstallDate = New System.Windows.Forms.Label()
        Me.lbl_osSerialNumber = New System.Windows.Forms.Label()
        Me.lbl_osDirectory = New System.Windows.Forms.Label()
        Me.lbl_osServicePack = New System.Windows.Forms.Label()
        Me.lbl_osBuild = New System.Windows.Forms.Label()
        Me.lbl_osVersion = New System.Windows.Forms.Label()
        Me.lbl_osCaption = New System.Windows.Forms.Label()
        Me.pct_WinLogo = New System.Windows.Forms.PictureBox()
        Me.lbl_WUA_FileVersion = New System.Windows.Forms.Label()
        Me.lbl_WUA_Date = New System.Windows.Forms.Label()
        Me.grp_wuaueng_dll = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        CType(Me.pct_WinLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_wuaueng_dll.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(224, 40)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 30)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "名称"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(182, 88)
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 30)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "バージョン"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(220, 136)
        Me.Label3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 30)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "ビルド"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(148, 184)
        Me.Label4.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(139, 30)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "サービスパック"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(138, 308)
        Me.Label6.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(147, 30)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "インストール先"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(152, 356)
        Me.Label7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(133, 30)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "シリアル番号"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(138, 260)
        Me.Label8.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(147, 30)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "インストール日"
        '
        'lbl_osInstallDate
        '
        Me.lbl_osInstallDate.AutoSize = True
        Me.lbl_osInstallDate.Location = New System.Drawing.Point(320, 260)
        Me.lbl_osInstallDate.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lbl_osInstallDate.Name = "lbl_osInstallDate"
        Me.lbl_osInstallDate.Size = New System.Drawing.Size(208, 30)
        Me.lbl_osInstallDate.TabIndex = 15
        Me.lbl_osInstallDate.Text = "lbl_osInstallDate"
        '
        'lbl_osSerialNumber
        '
        Me.lbl_osSerialNumber.AutoSize = True
        Me.lbl_osSerialNumber.Location = New System.Drawing.Point(320, 356)
        Me.lbl_osSerialNumber.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lbl_osSerialNumber.Name = "lbl_osSerialNumber"
        Me.lbl_osSerialNumber.Size = New System.Drawing.Size(241, 30)
        Me.lbl_osSerialNumber.TabIndex = 14
        Me.lbl_osSerialNumber.Text = "lbl_osSerialNumber"
        '
        'lbl_osDirectory
        '
        Me.lbl_osDirectory.AutoSize = True
        Me.lbl_osDirectory.Location = New System.Drawing.Point(320, 308)
        Me.lbl_osDirectory.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lbl_osDirectory.Name = "lbl_osDirectory"
        Me.lbl_osDirectory.Size = New System.Drawing.Size(188, 30)
        Me.lbl_osDirectory.TabIndex = 13
        Me.lbl_osDirectory.Text = "lbl_osDirectory"
        '
        'lbl_osServicePack
        '
        Me.lbl_osServicePack.AutoSize = True
        Me.lbl_osServicePack.Location = New System.Drawing.Point(320, 184)
        Me.lbl_osServicePack.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lbl_osServicePack.Name = "lbl_osServicePack"
        Me.lbl_osServicePack.Size = New System.Drawing.Size(218, 30)
        Me.lbl_osServicePack.TabIndex = 11
        Me.lbl_osServicePack.Text = "lbl_osServicePack"
        '
        'lbl_osBuild
        '
        Me.lbl_osBuild.AutoSize = True
        Me.lbl_osBuild.Location = New System.Drawing.Point(320, 136)
        Me.lbl_osBuild.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lbl_osBuild.Name = "lbl_osBuild"
        Me.lbl_osBuild.Size = New System.Drawing.Size(139, 30)
        Me.lbl_osBuild.TabIndex = 10
        Me.lbl_osBuild.Text = "lbl_osBuild"
        '
        'lbl_osVersion
        '
        Me.lbl_osVersion.AutoSize = True
        Me.lbl_osVersion.Location = New System.Drawing.Point(320, 88)
        Me.lbl_osVersion.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lbl_osVersion.Name = "lbl_osVersion"
        Me.lbl_osVersion.Size = New System.Drawing.Size(167, 30)
        Me.lbl_osVersion.TabIndex = 9
        Me.lbl_osVersion.Text = "lbl_osVersion"
        '
        'lbl_osCaption
        '
        Me.lbl_osCaption.AutoSize = True
        Me.lbl_osCaption.Location = New System.Drawing.Point(320, 40)
        Me.lbl_osCaption.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lbl_osCaption.Name = "lbl_osCaption"
        Me.lbl_osCaption.Size = New System.Drawing.Size(170, 30)
        Me.lbl_osCaption.TabIndex = 8
        Me.lbl_osCaption.Text = "lbl_osCaption"
        '
        'pct_WinLogo
        '
        Me.pct_WinLogo.Location = New System.Drawing.Point(36, 32)
        Me.pct_WinLogo.Margin = New System.Windows.Forms.Padding(6)
        Me.pct_WinLogo.Name = "pct_WinLogo"
        Me.pct_WinLogo.Size = New System.Drawing.Size(96, 96)
        Me.pct_WinLogo.TabIndex = 16
        Me.pct_WinLogo.TabStop = False
        '
        'lbl_WUA_FileVersion
        '
        Me.lbl_WUA_FileVersion.AutoSize = True
        Me.lbl_WUA_FileVersion.Location = New System.Drawing.Point(290, 52)
        Me.lbl_WUA_FileVersion.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lbl_WUA_FileVersion.Name = "lbl_WUA_FileVersion"
        Me.lbl_WUA_FileVersion.Size = New System.Drawing.Size(90, 30)
        Me.lbl_WUA_FileVersion.TabIndex = 18
        Me.lbl_WUA_FileVersion.Text = "Label9"
        '
        'lbl_WUA_Date
        '
        Me.lbl_WUA_Date.AutoSize = True
        Me.lbl_WUA_Date.Location = New System.Drawing.Point(290, 104)
        Me.lbl_WUA_Date.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lbl_WUA_Date.Name = "lbl_WUA_Date"
        Me.lbl_WUA_Date.Size = New System.Drawing.Size(105, 30)
        Me.lbl_WUA_Date.TabIndex = 19
        Me.lbl_WUA_Date.Text = "Label10"
        '
        'grp_wuaueng_dll
        '
        Me.grp_wuaueng_dll.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grp_wuaueng_dll.Controls.Add(Me.Label12)
        Me.grp_wuaueng_dll.Controls.Add(Me.Label11)
        Me.grp_wuaueng_dll.Controls.Add(Me.lbl_WUA_Date)
        Me.grp_wuaueng_dll.Controls.Add(Me.lbl_WUA_FileVersion)
        Me.grp_wuaueng_dll.Location = New System.Drawing.Point(144, 436)
        Me.grp_wuaueng_dll.Margin = New System.Windows.Forms.Padding(6)
        Me.grp_wuaueng_dll.Name = "grp_wuaueng_dll"
        Me.grp_wuaueng_dll.Padding = New System.Windows.Forms.Padding(6)
        Me.grp_wuaueng_dll.Size = New System.Drawing.Size(640, 164)
        Me.grp_wuaueng_dll.TabIndex = 20
        Me.grp_wuaueng_dll.TabStop = False
        Me.grp_wuaueng_dll.Text = "Windows Update Agent"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(164, 104)
        Me.Label12.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(109, 30)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "更新日時"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(94, 52)
        Me.Label11.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(178, 30)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "ファイル バージョン"
        '
        'frm_OS_Info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(192.0!, 192.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Beige
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ClientSize = New System.Drawing.Size(880, 620)
        Me.Controls.Add(Me.grp_wuaueng_dll)
        Me.Controls.Add(Me.pct_WinLogo)
        Me.Controls.Add(Me.lbl_osInstallDate)
        Me.Controls.Add(Me.lbl_osSerialNumber)
        Me.Controls.Add(Me.lbl_osDirectory)
        Me.Controls.Add(Me.lbl_osServicePack)
        Me.Controls.Add(Me.lbl_osBuild)
        Me.Controls.Add(Me.lbl_osVersion)
        Me.Controls.Add(Me.lbl_osCaption)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(890, 631)
        Me.Name = "frm_OS_Info"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "OS 情報"
        CType(Me.pct_WinLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_wuaueng_dll.ResumeLayout(False)
        Me.grp_wuaueng_dll.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents lbl_osInstallDate As Label
    Friend WithEvents lbl_osSerialNumber As Label
    Friend WithEvents lbl_osDirectory As Label
    Friend WithEvents lbl_osServicePack As Label
    Friend WithEvents lbl_osBuild As Label
    Friend WithEvents lbl_osVersion As Label
    Friend WithEvents lbl_osCaption As Label
    Friend WithEvents pct_WinLogo As PictureBox
    Friend WithEvents lbl_WUA_FileVersion As Label
    Friend WithEvents lbl_WUA_Date As Label
    Friend WithEvents grp_wuaueng_dll As GroupBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
End Class
