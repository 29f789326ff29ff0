<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSndScheduleMail
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSndScheduleMail))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ファイルFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuQuit = New System.Windows.Forms.ToolStripMenuItem
        Me.ツールTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMailAddress = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuChangeAddress = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRiverseAddress = New System.Windows.Forms.ToolStripMenuItem
        Me.ヘルプHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuContents = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDemand = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblDateTime_00 = New System.Windows.Forms.Label
        Me.lblTitle_00 = New System.Windows.Forms.Label
        Me.lblBody_00 = New System.Windows.Forms.Label
        Me.lblBase_00 = New System.Windows.Forms.Label
        Me.lblBody_01 = New System.Windows.Forms.Label
        Me.lblTitle_01 = New System.Windows.Forms.Label
        Me.lblDateTime_01 = New System.Windows.Forms.Label
        Me.lblBase_01 = New System.Windows.Forms.Label
        Me.lblBody_02 = New System.Windows.Forms.Label
        Me.lblTitle_02 = New System.Windows.Forms.Label
        Me.lblDateTime_02 = New System.Windows.Forms.Label
        Me.lblBase_02 = New System.Windows.Forms.Label
        Me.lblBody_03 = New System.Windows.Forms.Label
        Me.lblTitle_03 = New System.Windows.Forms.Label
        Me.lblDateTime_03 = New System.Windows.Forms.Label
        Me.lblBase_03 = New System.Windows.Forms.Label
        Me.lblBody_04 = New System.Windows.Forms.Label
        Me.lblTitle_04 = New System.Windows.Forms.Label
        Me.lblDateTime_04 = New System.Windows.Forms.Label
        Me.lblBase_04 = New System.Windows.Forms.Label
        Me.lblBody_05 = New System.Windows.Forms.Label
        Me.lblTitle_05 = New System.Windows.Forms.Label
        Me.lblDateTime_05 = New System.Windows.Forms.Label
        Me.lblBase_05 = New System.Windows.Forms.Label
        Me.lblBody_06 = New System.Windows.Forms.Label
        Me.lblTitle_06 = New System.Windows.Forms.Label
        Me.lblDateTime_06 = New System.Windows.Forms.Label
        Me.lblBase_06 = New System.Windows.Forms.Label
        Me.lblBody_07 = New System.Windows.Forms.Label
        Me.lblTitle_07 = New System.Windows.Forms.Label
        Me.lblDateTime_07 = New System.Windows.Forms.Label
        Me.lblBase_07 = New System.Windows.Forms.Label
        Me.lblBody_08 = New System.Windows.Forms.Label
        Me.lblTitle_08 = New System.Windows.Forms.Label
        Me.lblDateTime_08 = New System.Windows.Forms.Label
        Me.lblBase_08 = New System.Windows.Forms.Label
        Me.lblBody_09 = New System.Windows.Forms.Label
        Me.lblTitle_09 = New System.Windows.Forms.Label
        Me.lblDateTime_09 = New System.Windows.Forms.Label
        Me.lblBase_09 = New System.Windows.Forms.Label
        Me.lblBody_10 = New System.Windows.Forms.Label
        Me.lblTitle_10 = New System.Windows.Forms.Label
        Me.lblDateTime_10 = New System.Windows.Forms.Label
        Me.lblBase_10 = New System.Windows.Forms.Label
        Me.lblBody_11 = New System.Windows.Forms.Label
        Me.lblTitle_11 = New System.Windows.Forms.Label
        Me.lblDateTime_11 = New System.Windows.Forms.Label
        Me.lblBase_11 = New System.Windows.Forms.Label
        Me.cmdDelete_00 = New System.Windows.Forms.Button
        Me.cmdDelete_01 = New System.Windows.Forms.Button
        Me.cmdDelete_02 = New System.Windows.Forms.Button
        Me.cmdDelete_03 = New System.Windows.Forms.Button
        Me.cmdDelete_04 = New System.Windows.Forms.Button
        Me.cmdDelete_05 = New System.Windows.Forms.Button
        Me.cmdDelete_06 = New System.Windows.Forms.Button
        Me.cmdDelete_07 = New System.Windows.Forms.Button
        Me.cmdDelete_08 = New System.Windows.Forms.Button
        Me.cmdDelete_09 = New System.Windows.Forms.Button
        Me.cmdDelete_10 = New System.Windows.Forms.Button
        Me.cmdDelete_11 = New System.Windows.Forms.Button
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルFToolStripMenuItem, Me.ツールTToolStripMenuItem, Me.ヘルプHToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(779, 26)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルFToolStripMenuItem
        '
        Me.ファイルFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuQuit})
        Me.ファイルFToolStripMenuItem.Name = "ファイルFToolStripMenuItem"
        Me.ファイルFToolStripMenuItem.Size = New System.Drawing.Size(85, 22)
        Me.ファイルFToolStripMenuItem.Text = "ファイル(&F)"
        '
        'mnuQuit
        '
        Me.mnuQuit.Name = "mnuQuit"
        Me.mnuQuit.Size = New System.Drawing.Size(119, 22)
        Me.mnuQuit.Text = "終了(&Q)"
        '
        'ツールTToolStripMenuItem
        '
        Me.ツールTToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMailAddress, Me.mnuChangeAddress, Me.mnuRiverseAddress})
        Me.ツールTToolStripMenuItem.Name = "ツールTToolStripMenuItem"
        Me.ツールTToolStripMenuItem.Size = New System.Drawing.Size(74, 22)
        Me.ツールTToolStripMenuItem.Text = "ツール(&T)"
        '
        'mnuMailAddress
        '
        Me.mnuMailAddress.Name = "mnuMailAddress"
        Me.mnuMailAddress.Size = New System.Drawing.Size(240, 22)
        Me.mnuMailAddress.Text = "送信元メールアドレス設定(&M)"
        '
        'mnuChangeAddress
        '
        Me.mnuChangeAddress.Name = "mnuChangeAddress"
        Me.mnuChangeAddress.Size = New System.Drawing.Size(240, 22)
        Me.mnuChangeAddress.Text = "送信元メールアドレス変更(&C)"
        '
        'mnuRiverseAddress
        '
        Me.mnuRiverseAddress.Name = "mnuRiverseAddress"
        Me.mnuRiverseAddress.Size = New System.Drawing.Size(240, 22)
        Me.mnuRiverseAddress.Text = "送信先メールアドレス設定(&R)"
        '
        'ヘルプHToolStripMenuItem
        '
        Me.ヘルプHToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuContents, Me.mnuDemand, Me.mnuAbout})
        Me.ヘルプHToolStripMenuItem.Name = "ヘルプHToolStripMenuItem"
        Me.ヘルプHToolStripMenuItem.Size = New System.Drawing.Size(75, 22)
        Me.ヘルプHToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'mnuContents
        '
        Me.mnuContents.Name = "mnuContents"
        Me.mnuContents.Size = New System.Drawing.Size(178, 22)
        Me.mnuContents.Text = "目次(&C)"
        '
        'mnuDemand
        '
        Me.mnuDemand.Name = "mnuDemand"
        Me.mnuDemand.Size = New System.Drawing.Size(178, 22)
        Me.mnuDemand.Text = "ご意見ご要望(&D)"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(178, 22)
        Me.mnuAbout.Text = "バージョン情報(&A)"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 297)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(779, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(28, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "日時"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(158, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "件名"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(404, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "要件"
        '
        'lblDateTime_00
        '
        Me.lblDateTime_00.AutoSize = True
        Me.lblDateTime_00.Location = New System.Drawing.Point(32, 51)
        Me.lblDateTime_00.Name = "lblDateTime_00"
        Me.lblDateTime_00.Size = New System.Drawing.Size(105, 13)
        Me.lblDateTime_00.TabIndex = 6
        Me.lblDateTime_00.Text = "10/10/21 21:00"
        '
        'lblTitle_00
        '
        Me.lblTitle_00.AutoSize = True
        Me.lblTitle_00.Location = New System.Drawing.Point(162, 51)
        Me.lblTitle_00.Name = "lblTitle_00"
        Me.lblTitle_00.Size = New System.Drawing.Size(35, 13)
        Me.lblTitle_00.TabIndex = 7
        Me.lblTitle_00.Text = "件名"
        '
        'lblBody_00
        '
        Me.lblBody_00.AutoSize = True
        Me.lblBody_00.Location = New System.Drawing.Point(408, 51)
        Me.lblBody_00.Name = "lblBody_00"
        Me.lblBody_00.Size = New System.Drawing.Size(35, 13)
        Me.lblBody_00.TabIndex = 8
        Me.lblBody_00.Text = "用件"
        '
        'lblBase_00
        '
        Me.lblBase_00.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBase_00.Location = New System.Drawing.Point(28, 48)
        Me.lblBase_00.Name = "lblBase_00"
        Me.lblBase_00.Size = New System.Drawing.Size(744, 20)
        Me.lblBase_00.TabIndex = 9
        '
        'lblBody_01
        '
        Me.lblBody_01.AutoSize = True
        Me.lblBody_01.Location = New System.Drawing.Point(408, 71)
        Me.lblBody_01.Name = "lblBody_01"
        Me.lblBody_01.Size = New System.Drawing.Size(35, 13)
        Me.lblBody_01.TabIndex = 13
        Me.lblBody_01.Text = "用件"
        '
        'lblTitle_01
        '
        Me.lblTitle_01.AutoSize = True
        Me.lblTitle_01.Location = New System.Drawing.Point(162, 71)
        Me.lblTitle_01.Name = "lblTitle_01"
        Me.lblTitle_01.Size = New System.Drawing.Size(35, 13)
        Me.lblTitle_01.TabIndex = 12
        Me.lblTitle_01.Text = "件名"
        '
        'lblDateTime_01
        '
        Me.lblDateTime_01.AutoSize = True
        Me.lblDateTime_01.Location = New System.Drawing.Point(32, 71)
        Me.lblDateTime_01.Name = "lblDateTime_01"
        Me.lblDateTime_01.Size = New System.Drawing.Size(105, 13)
        Me.lblDateTime_01.TabIndex = 11
        Me.lblDateTime_01.Text = "10/10/21 21:00"
        '
        'lblBase_01
        '
        Me.lblBase_01.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBase_01.Location = New System.Drawing.Point(28, 68)
        Me.lblBase_01.Name = "lblBase_01"
        Me.lblBase_01.Size = New System.Drawing.Size(744, 20)
        Me.lblBase_01.TabIndex = 14
        '
        'lblBody_02
        '
        Me.lblBody_02.AutoSize = True
        Me.lblBody_02.Location = New System.Drawing.Point(408, 91)
        Me.lblBody_02.Name = "lblBody_02"
        Me.lblBody_02.Size = New System.Drawing.Size(35, 13)
        Me.lblBody_02.TabIndex = 17
        Me.lblBody_02.Text = "用件"
        '
        'lblTitle_02
        '
        Me.lblTitle_02.AutoSize = True
        Me.lblTitle_02.Location = New System.Drawing.Point(162, 91)
        Me.lblTitle_02.Name = "lblTitle_02"
        Me.lblTitle_02.Size = New System.Drawing.Size(35, 13)
        Me.lblTitle_02.TabIndex = 16
        Me.lblTitle_02.Text = "件名"
        '
        'lblDateTime_02
        '
        Me.lblDateTime_02.AutoSize = True
        Me.lblDateTime_02.Location = New System.Drawing.Point(32, 91)
        Me.lblDateTime_02.Name = "lblDateTime_02"
        Me.lblDateTime_02.Size = New System.Drawing.Size(105, 13)
        Me.lblDateTime_02.TabIndex = 15
        Me.lblDateTime_02.Text = "10/10/21 21:00"
        '
        'lblBase_02
        '
        Me.lblBase_02.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBase_02.Location = New System.Drawing.Point(28, 88)
        Me.lblBase_02.Name = "lblBase_02"
        Me.lblBase_02.Size = New System.Drawing.Size(744, 20)
        Me.lblBase_02.TabIndex = 18
        '
        'lblBody_03
        '
        Me.lblBody_03.AutoSize = True
        Me.lblBody_03.Location = New System.Drawing.Point(408, 111)
        Me.lblBody_03.Name = "lblBody_03"
        Me.lblBody_03.Size = New System.Drawing.Size(35, 13)
        Me.lblBody_03.TabIndex = 21
        Me.lblBody_03.Text = "用件"
        '
        'lblTitle_03
        '
        Me.lblTitle_03.AutoSize = True
        Me.lblTitle_03.Location = New System.Drawing.Point(162, 111)
        Me.lblTitle_03.Name = "lblTitle_03"
        Me.lblTitle_03.Size = New System.Drawing.Size(35, 13)
        Me.lblTitle_03.TabIndex = 20
        Me.lblTitle_03.Text = "件名"
        '
        'lblDateTime_03
        '
        Me.lblDateTime_03.AutoSize = True
        Me.lblDateTime_03.Location = New System.Drawing.Point(32, 111)
        Me.lblDateTime_03.Name = "lblDateTime_03"
        Me.lblDateTime_03.Size = New System.Drawing.Size(105, 13)
        Me.lblDateTime_03.TabIndex = 19
        Me.lblDateTime_03.Text = "10/10/21 21:00"
        '
        'lblBase_03
        '
        Me.lblBase_03.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBase_03.Location = New System.Drawing.Point(28, 108)
        Me.lblBase_03.Name = "lblBase_03"
        Me.lblBase_03.Size = New System.Drawing.Size(744, 20)
        Me.lblBase_03.TabIndex = 22
        '
        'lblBody_04
        '
        Me.lblBody_04.AutoSize = True
        Me.lblBody_04.Location = New System.Drawing.Point(408, 131)
        Me.lblBody_04.Name = "lblBody_04"
        Me.lblBody_04.Size = New System.Drawing.Size(35, 13)
        Me.lblBody_04.TabIndex = 25
        Me.lblBody_04.Text = "用件"
        '
        'lblTitle_04
        '
        Me.lblTitle_04.AutoSize = True
        Me.lblTitle_04.Location = New System.Drawing.Point(162, 131)
        Me.lblTitle_04.Name = "lblTitle_04"
        Me.lblTitle_04.Size = New System.Drawing.Size(35, 13)
        Me.lblTitle_04.TabIndex = 24
        Me.lblTitle_04.Text = "件名"
        '
        'lblDateTime_04
        '
        Me.lblDateTime_04.AutoSize = True
        Me.lblDateTime_04.Location = New System.Drawing.Point(32, 131)
        Me.lblDateTime_04.Name = "lblDateTime_04"
        Me.lblDateTime_04.Size = New System.Drawing.Size(105, 13)
        Me.lblDateTime_04.TabIndex = 23
        Me.lblDateTime_04.Text = "10/10/21 21:00"
        '
        'lblBase_04
        '
        Me.lblBase_04.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBase_04.Location = New System.Drawing.Point(28, 128)
        Me.lblBase_04.Name = "lblBase_04"
        Me.lblBase_04.Size = New System.Drawing.Size(744, 20)
        Me.lblBase_04.TabIndex = 26
        '
        'lblBody_05
        '
        Me.lblBody_05.AutoSize = True
        Me.lblBody_05.Location = New System.Drawing.Point(408, 151)
        Me.lblBody_05.Name = "lblBody_05"
        Me.lblBody_05.Size = New System.Drawing.Size(35, 13)
        Me.lblBody_05.TabIndex = 29
        Me.lblBody_05.Text = "用件"
        '
        'lblTitle_05
        '
        Me.lblTitle_05.AutoSize = True
        Me.lblTitle_05.Location = New System.Drawing.Point(162, 151)
        Me.lblTitle_05.Name = "lblTitle_05"
        Me.lblTitle_05.Size = New System.Drawing.Size(35, 13)
        Me.lblTitle_05.TabIndex = 28
        Me.lblTitle_05.Text = "件名"
        '
        'lblDateTime_05
        '
        Me.lblDateTime_05.AutoSize = True
        Me.lblDateTime_05.Location = New System.Drawing.Point(32, 151)
        Me.lblDateTime_05.Name = "lblDateTime_05"
        Me.lblDateTime_05.Size = New System.Drawing.Size(105, 13)
        Me.lblDateTime_05.TabIndex = 27
        Me.lblDateTime_05.Text = "10/10/21 21:00"
        '
        'lblBase_05
        '
        Me.lblBase_05.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBase_05.Location = New System.Drawing.Point(28, 148)
        Me.lblBase_05.Name = "lblBase_05"
        Me.lblBase_05.Size = New System.Drawing.Size(744, 20)
        Me.lblBase_05.TabIndex = 30
        '
        'lblBody_06
        '
        Me.lblBody_06.AutoSize = True
        Me.lblBody_06.Location = New System.Drawing.Point(408, 171)
        Me.lblBody_06.Name = "lblBody_06"
        Me.lblBody_06.Size = New System.Drawing.Size(35, 13)
        Me.lblBody_06.TabIndex = 33
        Me.lblBody_06.Text = "用件"
        '
        'lblTitle_06
        '
        Me.lblTitle_06.AutoSize = True
        Me.lblTitle_06.Location = New System.Drawing.Point(162, 171)
        Me.lblTitle_06.Name = "lblTitle_06"
        Me.lblTitle_06.Size = New System.Drawing.Size(35, 13)
        Me.lblTitle_06.TabIndex = 32
        Me.lblTitle_06.Text = "件名"
        '
        'lblDateTime_06
        '
        Me.lblDateTime_06.AutoSize = True
        Me.lblDateTime_06.Location = New System.Drawing.Point(32, 171)
        Me.lblDateTime_06.Name = "lblDateTime_06"
        Me.lblDateTime_06.Size = New System.Drawing.Size(105, 13)
        Me.lblDateTime_06.TabIndex = 31
        Me.lblDateTime_06.Text = "10/10/21 21:00"
        '
        'lblBase_06
        '
        Me.lblBase_06.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBase_06.Location = New System.Drawing.Point(28, 168)
        Me.lblBase_06.Name = "lblBase_06"
        Me.lblBase_06.Size = New System.Drawing.Size(744, 20)
        Me.lblBase_06.TabIndex = 34
        '
        'lblBody_07
        '
        Me.lblBody_07.AutoSize = True
        Me.lblBody_07.Location = New System.Drawing.Point(408, 191)
        Me.lblBody_07.Name = "lblBody_07"
        Me.lblBody_07.Size = New System.Drawing.Size(35, 13)
        Me.lblBody_07.TabIndex = 37
        Me.lblBody_07.Text = "用件"
        '
        'lblTitle_07
        '
        Me.lblTitle_07.AutoSize = True
        Me.lblTitle_07.Location = New System.Drawing.Point(162, 191)
        Me.lblTitle_07.Name = "lblTitle_07"
        Me.lblTitle_07.Size = New System.Drawing.Size(35, 13)
        Me.lblTitle_07.TabIndex = 36
        Me.lblTitle_07.Text = "件名"
        '
        'lblDateTime_07
        '
        Me.lblDateTime_07.AutoSize = True
        Me.lblDateTime_07.Location = New System.Drawing.Point(32, 191)
        Me.lblDateTime_07.Name = "lblDateTime_07"
        Me.lblDateTime_07.Size = New System.Drawing.Size(105, 13)
        Me.lblDateTime_07.TabIndex = 35
        Me.lblDateTime_07.Text = "10/10/21 21:00"
        '
        'lblBase_07
        '
        Me.lblBase_07.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBase_07.Location = New System.Drawing.Point(28, 188)
        Me.lblBase_07.Name = "lblBase_07"
        Me.lblBase_07.Size = New System.Drawing.Size(744, 20)
        Me.lblBase_07.TabIndex = 38
        '
        'lblBody_08
        '
        Me.lblBody_08.AutoSize = True
        Me.lblBody_08.Location = New System.Drawing.Point(408, 211)
        Me.lblBody_08.Name = "lblBody_08"
        Me.lblBody_08.Size = New System.Drawing.Size(35, 13)
        Me.lblBody_08.TabIndex = 41
        Me.lblBody_08.Text = "用件"
        '
        'lblTitle_08
        '
        Me.lblTitle_08.AutoSize = True
        Me.lblTitle_08.Location = New System.Drawing.Point(162, 211)
        Me.lblTitle_08.Name = "lblTitle_08"
        Me.lblTitle_08.Size = New System.Drawing.Size(35, 13)
        Me.lblTitle_08.TabIndex = 40
        Me.lblTitle_08.Text = "件名"
        '
        'lblDateTime_08
        '
        Me.lblDateTime_08.AutoSize = True
        Me.lblDateTime_08.Location = New System.Drawing.Point(32, 211)
        Me.lblDateTime_08.Name = "lblDateTime_08"
        Me.lblDateTime_08.Size = New System.Drawing.Size(105, 13)
        Me.lblDateTime_08.TabIndex = 39
        Me.lblDateTime_08.Text = "10/10/21 21:00"
        '
        'lblBase_08
        '
        Me.lblBase_08.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBase_08.Location = New System.Drawing.Point(28, 208)
        Me.lblBase_08.Name = "lblBase_08"
        Me.lblBase_08.Size = New System.Drawing.Size(744, 20)
        Me.lblBase_08.TabIndex = 42
        '
        'lblBody_09
        '
        Me.lblBody_09.AutoSize = True
        Me.lblBody_09.Location = New System.Drawing.Point(408, 231)
        Me.lblBody_09.Name = "lblBody_09"
        Me.lblBody_09.Size = New System.Drawing.Size(35, 13)
        Me.lblBody_09.TabIndex = 45
        Me.lblBody_09.Text = "用件"
        '
        'lblTitle_09
        '
        Me.lblTitle_09.AutoSize = True
        Me.lblTitle_09.Location = New System.Drawing.Point(162, 231)
        Me.lblTitle_09.Name = "lblTitle_09"
        Me.lblTitle_09.Size = New System.Drawing.Size(35, 13)
        Me.lblTitle_09.TabIndex = 44
        Me.lblTitle_09.Text = "件名"
        '
        'lblDateTime_09
        '
        Me.lblDateTime_09.AutoSize = True
        Me.lblDateTime_09.Location = New System.Drawing.Point(32, 231)
        Me.lblDateTime_09.Name = "lblDateTime_09"
        Me.lblDateTime_09.Size = New System.Drawing.Size(105, 13)
        Me.lblDateTime_09.TabIndex = 43
        Me.lblDateTime_09.Text = "10/10/21 21:00"
        '
        'lblBase_09
        '
        Me.lblBase_09.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBase_09.Location = New System.Drawing.Point(28, 228)
        Me.lblBase_09.Name = "lblBase_09"
        Me.lblBase_09.Size = New System.Drawing.Size(744, 20)
        Me.lblBase_09.TabIndex = 46
        '
        'lblBody_10
        '
        Me.lblBody_10.AutoSize = True
        Me.lblBody_10.Location = New System.Drawing.Point(408, 251)
        Me.lblBody_10.Name = "lblBody_10"
        Me.lblBody_10.Size = New System.Drawing.Size(35, 13)
        Me.lblBody_10.TabIndex = 49
        Me.lblBody_10.Text = "用件"
        '
        'lblTitle_10
        '
        Me.lblTitle_10.AutoSize = True
        Me.lblTitle_10.Location = New System.Drawing.Point(162, 251)
        Me.lblTitle_10.Name = "lblTitle_10"
        Me.lblTitle_10.Size = New System.Drawing.Size(35, 13)
        Me.lblTitle_10.TabIndex = 48
        Me.lblTitle_10.Text = "件名"
        '
        'lblDateTime_10
        '
        Me.lblDateTime_10.AutoSize = True
        Me.lblDateTime_10.Location = New System.Drawing.Point(32, 251)
        Me.lblDateTime_10.Name = "lblDateTime_10"
        Me.lblDateTime_10.Size = New System.Drawing.Size(105, 13)
        Me.lblDateTime_10.TabIndex = 47
        Me.lblDateTime_10.Text = "10/10/21 21:00"
        '
        'lblBase_10
        '
        Me.lblBase_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBase_10.Location = New System.Drawing.Point(28, 248)
        Me.lblBase_10.Name = "lblBase_10"
        Me.lblBase_10.Size = New System.Drawing.Size(744, 20)
        Me.lblBase_10.TabIndex = 50
        '
        'lblBody_11
        '
        Me.lblBody_11.AutoSize = True
        Me.lblBody_11.Location = New System.Drawing.Point(408, 271)
        Me.lblBody_11.Name = "lblBody_11"
        Me.lblBody_11.Size = New System.Drawing.Size(35, 13)
        Me.lblBody_11.TabIndex = 53
        Me.lblBody_11.Text = "用件"
        '
        'lblTitle_11
        '
        Me.lblTitle_11.AutoSize = True
        Me.lblTitle_11.Location = New System.Drawing.Point(162, 271)
        Me.lblTitle_11.Name = "lblTitle_11"
        Me.lblTitle_11.Size = New System.Drawing.Size(35, 13)
        Me.lblTitle_11.TabIndex = 52
        Me.lblTitle_11.Text = "件名"
        '
        'lblDateTime_11
        '
        Me.lblDateTime_11.AutoSize = True
        Me.lblDateTime_11.Location = New System.Drawing.Point(32, 271)
        Me.lblDateTime_11.Name = "lblDateTime_11"
        Me.lblDateTime_11.Size = New System.Drawing.Size(105, 13)
        Me.lblDateTime_11.TabIndex = 51
        Me.lblDateTime_11.Text = "10/10/21 21:00"
        '
        'lblBase_11
        '
        Me.lblBase_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBase_11.Location = New System.Drawing.Point(28, 268)
        Me.lblBase_11.Name = "lblBase_11"
        Me.lblBase_11.Size = New System.Drawing.Size(744, 20)
        Me.lblBase_11.TabIndex = 54
        '
        'cmdDelete_00
        '
        Me.cmdDelete_00.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDelete_00.Location = New System.Drawing.Point(6, 48)
        Me.cmdDelete_00.Name = "cmdDelete_00"
        Me.cmdDelete_00.Size = New System.Drawing.Size(22, 20)
        Me.cmdDelete_00.TabIndex = 55
        Me.cmdDelete_00.Text = "×"
        Me.cmdDelete_00.UseVisualStyleBackColor = True
        '
        'cmdDelete_01
        '
        Me.cmdDelete_01.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDelete_01.Location = New System.Drawing.Point(6, 68)
        Me.cmdDelete_01.Name = "cmdDelete_01"
        Me.cmdDelete_01.Size = New System.Drawing.Size(22, 20)
        Me.cmdDelete_01.TabIndex = 56
        Me.cmdDelete_01.Text = "×"
        Me.cmdDelete_01.UseVisualStyleBackColor = True
        '
        'cmdDelete_02
        '
        Me.cmdDelete_02.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDelete_02.Location = New System.Drawing.Point(6, 88)
        Me.cmdDelete_02.Name = "cmdDelete_02"
        Me.cmdDelete_02.Size = New System.Drawing.Size(22, 20)
        Me.cmdDelete_02.TabIndex = 57
        Me.cmdDelete_02.Text = "×"
        Me.cmdDelete_02.UseVisualStyleBackColor = True
        '
        'cmdDelete_03
        '
        Me.cmdDelete_03.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDelete_03.Location = New System.Drawing.Point(6, 108)
        Me.cmdDelete_03.Name = "cmdDelete_03"
        Me.cmdDelete_03.Size = New System.Drawing.Size(22, 20)
        Me.cmdDelete_03.TabIndex = 58
        Me.cmdDelete_03.Text = "×"
        Me.cmdDelete_03.UseVisualStyleBackColor = True
        '
        'cmdDelete_04
        '
        Me.cmdDelete_04.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDelete_04.Location = New System.Drawing.Point(6, 128)
        Me.cmdDelete_04.Name = "cmdDelete_04"
        Me.cmdDelete_04.Size = New System.Drawing.Size(22, 20)
        Me.cmdDelete_04.TabIndex = 59
        Me.cmdDelete_04.Text = "×"
        Me.cmdDelete_04.UseVisualStyleBackColor = True
        '
        'cmdDelete_05
        '
        Me.cmdDelete_05.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDelete_05.Location = New System.Drawing.Point(6, 148)
        Me.cmdDelete_05.Name = "cmdDelete_05"
        Me.cmdDelete_05.Size = New System.Drawing.Size(22, 20)
        Me.cmdDelete_05.TabIndex = 60
        Me.cmdDelete_05.Text = "×"
        Me.cmdDelete_05.UseVisualStyleBackColor = True
        '
        'cmdDelete_06
        '
        Me.cmdDelete_06.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDelete_06.Location = New System.Drawing.Point(6, 168)
        Me.cmdDelete_06.Name = "cmdDelete_06"
        Me.cmdDelete_06.Size = New System.Drawing.Size(22, 20)
        Me.cmdDelete_06.TabIndex = 61
        Me.cmdDelete_06.Text = "×"
        Me.cmdDelete_06.UseVisualStyleBackColor = True
        '
        'cmdDelete_07
        '
        Me.cmdDelete_07.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDelete_07.Location = New System.Drawing.Point(6, 188)
        Me.cmdDelete_07.Name = "cmdDelete_07"
        Me.cmdDelete_07.Size = New System.Drawing.Size(22, 20)
        Me.cmdDelete_07.TabIndex = 62
        Me.cmdDelete_07.Text = "×"
        Me.cmdDelete_07.UseVisualStyleBackColor = True
        '
        'cmdDelete_08
        '
        Me.cmdDelete_08.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDelete_08.Location = New System.Drawing.Point(6, 208)
        Me.cmdDelete_08.Name = "cmdDelete_08"
        Me.cmdDelete_08.Size = New System.Drawing.Size(22, 20)
        Me.cmdDelete_08.TabIndex = 63
        Me.cmdDelete_08.Text = "×"
        Me.cmdDelete_08.UseVisualStyleBackColor = True
        '
        'cmdDelete_09
        '
        Me.cmdDelete_09.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDelete_09.Location = New System.Drawing.Point(6, 228)
        Me.cmdDelete_09.Name = "cmdDelete_09"
        Me.cmdDelete_09.Size = New System.Drawing.Size(22, 20)
        Me.cmdDelete_09.TabIndex = 64
        Me.cmdDelete_09.Text = "×"
        Me.cmdDelete_09.UseVisualStyleBackColor = True
        '
        'cmdDelete_10
        '
        Me.cmdDelete_10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDelete_10.Location = New System.Drawing.Point(6, 248)
        Me.cmdDelete_10.Name = "cmdDelete_10"
        Me.cmdDelete_10.Size = New System.Drawing.Size(22, 20)
        Me.cmdDelete_10.TabIndex = 65
        Me.cmdDelete_10.Text = "×"
        Me.cmdDelete_10.UseVisualStyleBackColor = True
        '
        'cmdDelete_11
        '
        Me.cmdDelete_11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDelete_11.Location = New System.Drawing.Point(6, 268)
        Me.cmdDelete_11.Name = "cmdDelete_11"
        Me.cmdDelete_11.Size = New System.Drawing.Size(22, 20)
        Me.cmdDelete_11.TabIndex = 66
        Me.cmdDelete_11.Text = "×"
        Me.cmdDelete_11.UseVisualStyleBackColor = True
        '
        'frmSndScheduleMail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(779, 319)
        Me.Controls.Add(Me.cmdDelete_11)
        Me.Controls.Add(Me.cmdDelete_10)
        Me.Controls.Add(Me.cmdDelete_09)
        Me.Controls.Add(Me.cmdDelete_08)
        Me.Controls.Add(Me.cmdDelete_07)
        Me.Controls.Add(Me.cmdDelete_06)
        Me.Controls.Add(Me.cmdDelete_05)
        Me.Controls.Add(Me.cmdDelete_04)
        Me.Controls.Add(Me.cmdDelete_03)
        Me.Controls.Add(Me.cmdDelete_02)
        Me.Controls.Add(Me.cmdDelete_01)
        Me.Controls.Add(Me.cmdDelete_00)
        Me.Controls.Add(Me.lblBody_11)
        Me.Controls.Add(Me.lblTitle_11)
        Me.Controls.Add(Me.lblDateTime_11)
        Me.Controls.Add(Me.lblBase_11)
        Me.Controls.Add(Me.lblBody_10)
        Me.Controls.Add(Me.lblTitle_10)
        Me.Controls.Add(Me.lblDateTime_10)
        Me.Controls.Add(Me.lblBase_10)
        Me.Controls.Add(Me.lblBody_09)
        Me.Controls.Add(Me.lblTitle_09)
        Me.Controls.Add(Me.lblDateTime_09)
        Me.Controls.Add(Me.lblBase_09)
        Me.Controls.Add(Me.lblBody_08)
        Me.Controls.Add(Me.lblTitle_08)
        Me.Controls.Add(Me.lblDateTime_08)
        Me.Controls.Add(Me.lblBase_08)
        Me.Controls.Add(Me.lblBody_07)
        Me.Controls.Add(Me.lblTitle_07)
        Me.Controls.Add(Me.lblDateTime_07)
        Me.Controls.Add(Me.lblBase_07)
        Me.Controls.Add(Me.lblBody_06)
        Me.Controls.Add(Me.lblTitle_06)
        Me.Controls.Add(Me.lblDateTime_06)
        Me.Controls.Add(Me.lblBase_06)
        Me.Controls.Add(Me.lblBody_05)
        Me.Controls.Add(Me.lblTitle_05)
        Me.Controls.Add(Me.lblDateTime_05)
        Me.Controls.Add(Me.lblBase_05)
        Me.Controls.Add(Me.lblBody_04)
        Me.Controls.Add(Me.lblTitle_04)
        Me.Controls.Add(Me.lblDateTime_04)
        Me.Controls.Add(Me.lblBase_04)
        Me.Controls.Add(Me.lblBody_03)
        Me.Controls.Add(Me.lblTitle_03)
        Me.Controls.Add(Me.lblDateTime_03)
        Me.Controls.Add(Me.lblBase_03)
        Me.Controls.Add(Me.lblBody_02)
        Me.Controls.Add(Me.lblTitle_02)
        Me.Controls.Add(Me.lblDateTime_02)
        Me.Controls.Add(Me.lblBase_02)
        Me.Controls.Add(Me.lblBody_01)
        Me.Controls.Add(Me.lblTitle_01)
        Me.Controls.Add(Me.lblDateTime_01)
        Me.Controls.Add(Me.lblBase_01)
        Me.Controls.Add(Me.lblBody_00)
        Me.Controls.Add(Me.lblTitle_00)
        Me.Controls.Add(Me.lblDateTime_00)
        Me.Controls.Add(Me.lblBase_00)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmSndScheduleMail"
        Me.Text = "Form1"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblDateTime_00 As System.Windows.Forms.Label
    Friend WithEvents lblTitle_00 As System.Windows.Forms.Label
    Friend WithEvents lblBody_00 As System.Windows.Forms.Label
    Friend WithEvents lblBase_00 As System.Windows.Forms.Label
    Friend WithEvents lblBody_01 As System.Windows.Forms.Label
    Friend WithEvents lblTitle_01 As System.Windows.Forms.Label
    Friend WithEvents lblDateTime_01 As System.Windows.Forms.Label
    Friend WithEvents lblBase_01 As System.Windows.Forms.Label
    Friend WithEvents lblBody_02 As System.Windows.Forms.Label
    Friend WithEvents lblTitle_02 As System.Windows.Forms.Label
    Friend WithEvents lblDateTime_02 As System.Windows.Forms.Label
    Friend WithEvents lblBase_02 As System.Windows.Forms.Label
    Friend WithEvents lblBody_03 As System.Windows.Forms.Label
    Friend WithEvents lblTitle_03 As System.Windows.Forms.Label
    Friend WithEvents lblDateTime_03 As System.Windows.Forms.Label
    Friend WithEvents lblBase_03 As System.Windows.Forms.Label
    Friend WithEvents lblBody_04 As System.Windows.Forms.Label
    Friend WithEvents lblTitle_04 As System.Windows.Forms.Label
    Friend WithEvents lblDateTime_04 As System.Windows.Forms.Label
    Friend WithEvents lblBase_04 As System.Windows.Forms.Label
    Friend WithEvents lblBody_05 As System.Windows.Forms.Label
    Friend WithEvents lblTitle_05 As System.Windows.Forms.Label
    Friend WithEvents lblDateTime_05 As System.Windows.Forms.Label
    Friend WithEvents lblBase_05 As System.Windows.Forms.Label
    Friend WithEvents lblBody_06 As System.Windows.Forms.Label
    Friend WithEvents lblTitle_06 As System.Windows.Forms.Label
    Friend WithEvents lblDateTime_06 As System.Windows.Forms.Label
    Friend WithEvents lblBase_06 As System.Windows.Forms.Label
    Friend WithEvents lblBody_07 As System.Windows.Forms.Label
    Friend WithEvents lblTitle_07 As System.Windows.Forms.Label
    Friend WithEvents lblDateTime_07 As System.Windows.Forms.Label
    Friend WithEvents lblBase_07 As System.Windows.Forms.Label
    Friend WithEvents lblBody_08 As System.Windows.Forms.Label
    Friend WithEvents lblTitle_08 As System.Windows.Forms.Label
    Friend WithEvents lblDateTime_08 As System.Windows.Forms.Label
    Friend WithEvents lblBase_08 As System.Windows.Forms.Label
    Friend WithEvents lblBody_09 As System.Windows.Forms.Label
    Friend WithEvents lblTitle_09 As System.Windows.Forms.Label
    Friend WithEvents lblDateTime_09 As System.Windows.Forms.Label
    Friend WithEvents lblBase_09 As System.Windows.Forms.Label
    Friend WithEvents lblBody_10 As System.Windows.Forms.Label
    Friend WithEvents lblTitle_10 As System.Windows.Forms.Label
    Friend WithEvents lblDateTime_10 As System.Windows.Forms.Label
    Friend WithEvents lblBase_10 As System.Windows.Forms.Label
    Friend WithEvents lblBody_11 As System.Windows.Forms.Label
    Friend WithEvents lblTitle_11 As System.Windows.Forms.Label
    Friend WithEvents lblDateTime_11 As System.Windows.Forms.Label
    Friend WithEvents lblBase_11 As System.Windows.Forms.Label
    Friend WithEvents cmdDelete_00 As System.Windows.Forms.Button
    Friend WithEvents cmdDelete_01 As System.Windows.Forms.Button
    Friend WithEvents cmdDelete_02 As System.Windows.Forms.Button
    Friend WithEvents cmdDelete_03 As System.Windows.Forms.Button
    Friend WithEvents cmdDelete_04 As System.Windows.Forms.Button
    Friend WithEvents cmdDelete_05 As System.Windows.Forms.Button
    Friend WithEvents cmdDelete_06 As System.Windows.Forms.Button
    Friend WithEvents cmdDelete_07 As System.Windows.Forms.Button
    Friend WithEvents cmdDelete_08 As System.Windows.Forms.Button
    Friend WithEvents cmdDelete_09 As System.Windows.Forms.Button
    Friend WithEvents cmdDelete_10 As System.Windows.Forms.Button
    Friend WithEvents cmdDelete_11 As System.Windows.Forms.Button
    Friend WithEvents ファイルFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ツールTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ヘルプHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDemand As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMailAddress As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQuit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChangeAddress As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRiverseAddress As System.Windows.Forms.ToolStripMenuItem
End Class
