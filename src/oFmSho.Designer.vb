Partial Friend Class oFmSho
	Inherits System.Windows.Forms.Form
	
    Public WithEvents oTxFolder As System.Windows.Forms.TextBox
	Public WithEvents oPbApply As System.Windows.Forms.Button
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents oLbTop As System.Windows.Forms.Label
    Public WithEvents oPcTop As System.Windows.Forms.Panel
    Public WithEvents oPcPlaten As System.Windows.Forms.PictureBox
	Public WithEvents oLbBot As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents oPcBot As System.Windows.Forms.Panel
	Public WithEvents oTm As System.Windows.Forms.Timer
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _oLbBotPc_1 As System.Windows.Forms.Label
	Public WithEvents _oLbBotPc_2 As System.Windows.Forms.Label
	Public WithEvents _oLbBotPc_3 As System.Windows.Forms.Label
	Public WithEvents _oLbBotPc_4 As System.Windows.Forms.Label
	Public WithEvents _oLnPcBot_4 As System.Windows.Forms.Label
	Public WithEvents _oLnPcBot_3 As System.Windows.Forms.Label
	Public WithEvents _oLnPcBot_2 As System.Windows.Forms.Label
	Public WithEvents _oLnPcBot_1 As System.Windows.Forms.Label
	Public WithEvents _oLnPcTop_4 As System.Windows.Forms.Label
	Public WithEvents _oLnPcTop_3 As System.Windows.Forms.Label
	Public WithEvents _oLnPcTop_2 As System.Windows.Forms.Label
	Public WithEvents _oLnPcTop_1 As System.Windows.Forms.Label
	Public WithEvents _oSh_7 As System.Windows.Forms.Label
	Public WithEvents _oSh_6 As System.Windows.Forms.Label
	Public WithEvents _oSh_5 As System.Windows.Forms.Label
	Public WithEvents _oSh_4 As System.Windows.Forms.Label
	Public WithEvents _oSh_3 As System.Windows.Forms.Label
	Public WithEvents _oSh_2 As System.Windows.Forms.Label
	Public WithEvents _oSh_1 As System.Windows.Forms.Label
	Public WithEvents _oSh_0 As System.Windows.Forms.Label
	Public WithEvents oLbBody As System.Windows.Forms.Label
	Public WithEvents _oLbTopPc_4 As System.Windows.Forms.Label
	Public WithEvents _oLbTopPc_3 As System.Windows.Forms.Label
	Public WithEvents _oLbTopPc_2 As System.Windows.Forms.Label
	Public WithEvents _oLbTopPc_1 As System.Windows.Forms.Label
	Public WithEvents oLbHead As System.Windows.Forms.Label
	Public WithEvents oLbTail As System.Windows.Forms.Label
	Public WithEvents _oLbHv_3 As System.Windows.Forms.Label
	Public WithEvents _oLbHv_2 As System.Windows.Forms.Label
	Public WithEvents _oLbHv_1 As System.Windows.Forms.Label
    Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents oLbBotPc As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents oLbHv As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents oLbTopPc As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents oLnPcBot As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents oLnPcTop As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents oSh As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Dim components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip

	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing AndAlso Not components Is Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(Disposing)
	End Sub

	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(oFmSho))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.oTxFolder = New System.Windows.Forms.TextBox
        Me.oPbApply = New System.Windows.Forms.Button
        Me.oPcTop = New System.Windows.Forms.Panel
        Me._Label1_0 = New System.Windows.Forms.Label
        Me.oLbTop = New System.Windows.Forms.Label
        Me.oPcPlaten = New System.Windows.Forms.PictureBox
        Me.oPcBot = New System.Windows.Forms.Panel
        Me.oLbBot = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.oTm = New System.Windows.Forms.Timer(Me.components)
        Me._Label1_1 = New System.Windows.Forms.Label
        Me._oLbBotPc_1 = New System.Windows.Forms.Label
        Me._oLbBotPc_2 = New System.Windows.Forms.Label
        Me._oLbBotPc_3 = New System.Windows.Forms.Label
        Me._oLbBotPc_4 = New System.Windows.Forms.Label
        Me._oLnPcBot_4 = New System.Windows.Forms.Label
        Me._oLnPcBot_3 = New System.Windows.Forms.Label
        Me._oLnPcBot_2 = New System.Windows.Forms.Label
        Me._oLnPcBot_1 = New System.Windows.Forms.Label
        Me._oLnPcTop_4 = New System.Windows.Forms.Label
        Me._oLnPcTop_3 = New System.Windows.Forms.Label
        Me._oLnPcTop_2 = New System.Windows.Forms.Label
        Me._oLnPcTop_1 = New System.Windows.Forms.Label
        Me._oSh_7 = New System.Windows.Forms.Label
        Me._oSh_6 = New System.Windows.Forms.Label
        Me._oSh_5 = New System.Windows.Forms.Label
        Me._oSh_4 = New System.Windows.Forms.Label
        Me._oSh_3 = New System.Windows.Forms.Label
        Me._oSh_2 = New System.Windows.Forms.Label
        Me._oSh_1 = New System.Windows.Forms.Label
        Me._oSh_0 = New System.Windows.Forms.Label
        Me.oLbBody = New System.Windows.Forms.Label
        Me._oLbTopPc_4 = New System.Windows.Forms.Label
        Me._oLbTopPc_3 = New System.Windows.Forms.Label
        Me._oLbTopPc_2 = New System.Windows.Forms.Label
        Me._oLbTopPc_1 = New System.Windows.Forms.Label
        Me.oLbHead = New System.Windows.Forms.Label
        Me.oLbTail = New System.Windows.Forms.Label
        Me._oLbHv_3 = New System.Windows.Forms.Label
        Me._oLbHv_2 = New System.Windows.Forms.Label
        Me._oLbHv_1 = New System.Windows.Forms.Label
        Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.oLbBotPc = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.oLbHv = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.oLbTopPc = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.oLnPcBot = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.oLnPcTop = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.oSh = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.oPcTop.SuspendLayout()
        Me.oPcBot.SuspendLayout()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.oLbBotPc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.oLbHv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.oLbTopPc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.oLnPcBot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.oLnPcTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.oSh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'oTxFolder
        '
        Me.oTxFolder.AcceptsReturn = True
        Me.oTxFolder.AutoSize = False
        Me.oTxFolder.BackColor = System.Drawing.SystemColors.Window
        Me.oTxFolder.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.oTxFolder.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.oTxFolder.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oTxFolder.Location = New System.Drawing.Point(496, 234)
        Me.oTxFolder.MaxLength = 0
        Me.oTxFolder.Name = "oTxFolder"
        Me.oTxFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.oTxFolder.Size = New System.Drawing.Size(161, 24)
        Me.oTxFolder.TabIndex = 22
        Me.oTxFolder.Text = ""
        '
        'oPbApply
        '
        Me.oPbApply.BackColor = System.Drawing.SystemColors.Control
        Me.oPbApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.oPbApply.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.oPbApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.oPbApply.Location = New System.Drawing.Point(608, 261)
        Me.oPbApply.Name = "oPbApply"
        Me.oPbApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.oPbApply.Size = New System.Drawing.Size(49, 19)
        Me.oPbApply.TabIndex = 21
        Me.oPbApply.Text = "Apply"
        '
        'oPcTop
        '
        Me.oPcTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.oPcTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.oPcTop.Controls.Add(Me._Label1_0)
        Me.oPcTop.Controls.Add(Me.oLbTop)
        Me.oPcTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.oPcTop.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.oPcTop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oPcTop.Location = New System.Drawing.Point(100, 32)
        Me.oPcTop.Name = "oPcTop"
        Me.oPcTop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.oPcTop.Size = New System.Drawing.Size(65, 25)
        Me.oPcTop.TabIndex = 4
        Me.oPcTop.TabStop = True
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Label1_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.SetIndex(Me._Label1_0, CType(0, Short))
        Me._Label1_0.Location = New System.Drawing.Point(50, 11)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(9, 17)
        Me._Label1_0.TabIndex = 5
        '
        'oLbTop
        '
        Me.oLbTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.oLbTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.oLbTop.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.oLbTop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oLbTop.Location = New System.Drawing.Point(12, 4)
        Me.oLbTop.Name = "oLbTop"
        Me.oLbTop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.oLbTop.Size = New System.Drawing.Size(34, 15)
        Me.oLbTop.TabIndex = 7
        '
        'oPcPlaten
        '
        Me.oPcPlaten.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.oPcPlaten.Cursor = System.Windows.Forms.Cursors.Default
        Me.oPcPlaten.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.oPcPlaten.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oPcPlaten.Image = CType(resources.GetObject("oPcPlaten.Image"), System.Drawing.Image)
        Me.oPcPlaten.Location = New System.Drawing.Point(120, 188)
        Me.oPcPlaten.Name = "oPcPlaten"
        Me.oPcPlaten.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.oPcPlaten.Size = New System.Drawing.Size(54, 18)
        Me.oPcPlaten.TabIndex = 20
        Me.oPcPlaten.TabStop = False
        '
        'oPcBot
        '
        Me.oPcBot.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.oPcBot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.oPcBot.Controls.Add(Me.oLbBot)
        Me.oPcBot.Controls.Add(Me.Label2)
        Me.oPcBot.Cursor = System.Windows.Forms.Cursors.Default
        Me.oPcBot.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.oPcBot.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oPcBot.Location = New System.Drawing.Point(416, 184)
        Me.oPcBot.Name = "oPcBot"
        Me.oPcBot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.oPcBot.Size = New System.Drawing.Size(65, 25)
        Me.oPcBot.TabIndex = 3
        Me.oPcBot.TabStop = True
        '
        'oLbBot
        '
        Me.oLbBot.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.oLbBot.Cursor = System.Windows.Forms.Cursors.Default
        Me.oLbBot.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.oLbBot.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oLbBot.Location = New System.Drawing.Point(16, 4)
        Me.oLbBot.Name = "oLbBot"
        Me.oLbBot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.oLbBot.Size = New System.Drawing.Size(31, 15)
        Me.oLbBot.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(-2, -5)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(9, 17)
        Me.Label2.TabIndex = 6
        '
        'oTm
        '
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.SetIndex(Me._Label1_1, CType(1, Short))
        Me._Label1_1.Location = New System.Drawing.Point(448, 234)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(41, 19)
        Me._Label1_1.TabIndex = 23
        Me._Label1_1.Text = "path"
        Me._Label1_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_oLbBotPc_1
        '
        Me._oLbBotPc_1.BackColor = System.Drawing.Color.Yellow
        Me._oLbBotPc_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._oLbBotPc_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._oLbBotPc_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._oLbBotPc_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oLbBotPc.SetIndex(Me._oLbBotPc_1, CType(1, Short))
        Me._oLbBotPc_1.Location = New System.Drawing.Point(200, 168)
        Me._oLbBotPc_1.Name = "_oLbBotPc_1"
        Me._oLbBotPc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._oLbBotPc_1.Size = New System.Drawing.Size(9, 9)
        Me._oLbBotPc_1.TabIndex = 13
        '
        '_oLbBotPc_2
        '
        Me._oLbBotPc_2.BackColor = System.Drawing.Color.Yellow
        Me._oLbBotPc_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._oLbBotPc_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._oLbBotPc_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._oLbBotPc_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oLbBotPc.SetIndex(Me._oLbBotPc_2, CType(2, Short))
        Me._oLbBotPc_2.Location = New System.Drawing.Point(216, 168)
        Me._oLbBotPc_2.Name = "_oLbBotPc_2"
        Me._oLbBotPc_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._oLbBotPc_2.Size = New System.Drawing.Size(9, 9)
        Me._oLbBotPc_2.TabIndex = 15
        '
        '_oLbBotPc_3
        '
        Me._oLbBotPc_3.BackColor = System.Drawing.Color.Yellow
        Me._oLbBotPc_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._oLbBotPc_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._oLbBotPc_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._oLbBotPc_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oLbBotPc.SetIndex(Me._oLbBotPc_3, CType(3, Short))
        Me._oLbBotPc_3.Location = New System.Drawing.Point(232, 168)
        Me._oLbBotPc_3.Name = "_oLbBotPc_3"
        Me._oLbBotPc_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._oLbBotPc_3.Size = New System.Drawing.Size(9, 9)
        Me._oLbBotPc_3.TabIndex = 17
        '
        '_oLbBotPc_4
        '
        Me._oLbBotPc_4.BackColor = System.Drawing.Color.Yellow
        Me._oLbBotPc_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._oLbBotPc_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._oLbBotPc_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._oLbBotPc_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oLbBotPc.SetIndex(Me._oLbBotPc_4, CType(4, Short))
        Me._oLbBotPc_4.Location = New System.Drawing.Point(248, 168)
        Me._oLbBotPc_4.Name = "_oLbBotPc_4"
        Me._oLbBotPc_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._oLbBotPc_4.Size = New System.Drawing.Size(9, 9)
        Me._oLbBotPc_4.TabIndex = 19
        '
        '_oLnPcBot_4
        '
        Me._oLnPcBot_4.BackColor = System.Drawing.Color.Yellow
        Me.oLnPcBot.SetIndex(Me._oLnPcBot_4, CType(4, Short))
        Me._oLnPcBot_4.Location = New System.Drawing.Point(312, 128)
        Me._oLnPcBot_4.Name = "_oLnPcBot_4"
        Me._oLnPcBot_4.Size = New System.Drawing.Size(1, 48)
        Me._oLnPcBot_4.TabIndex = 24
        '
        '_oLnPcBot_3
        '
        Me._oLnPcBot_3.BackColor = System.Drawing.Color.Yellow
        Me.oLnPcBot.SetIndex(Me._oLnPcBot_3, CType(3, Short))
        Me._oLnPcBot_3.Location = New System.Drawing.Point(304, 128)
        Me._oLnPcBot_3.Name = "_oLnPcBot_3"
        Me._oLnPcBot_3.Size = New System.Drawing.Size(1, 48)
        Me._oLnPcBot_3.TabIndex = 25
        '
        '_oLnPcBot_2
        '
        Me._oLnPcBot_2.BackColor = System.Drawing.Color.Yellow
        Me.oLnPcBot.SetIndex(Me._oLnPcBot_2, CType(2, Short))
        Me._oLnPcBot_2.Location = New System.Drawing.Point(296, 128)
        Me._oLnPcBot_2.Name = "_oLnPcBot_2"
        Me._oLnPcBot_2.Size = New System.Drawing.Size(1, 48)
        Me._oLnPcBot_2.TabIndex = 26
        '
        '_oLnPcBot_1
        '
        Me._oLnPcBot_1.BackColor = System.Drawing.Color.Yellow
        Me.oLnPcBot.SetIndex(Me._oLnPcBot_1, CType(1, Short))
        Me._oLnPcBot_1.Location = New System.Drawing.Point(288, 128)
        Me._oLnPcBot_1.Name = "_oLnPcBot_1"
        Me._oLnPcBot_1.Size = New System.Drawing.Size(1, 48)
        Me._oLnPcBot_1.TabIndex = 27
        '
        '_oLnPcTop_4
        '
        Me._oLnPcTop_4.BackColor = System.Drawing.Color.Yellow
        Me.oLnPcTop.SetIndex(Me._oLnPcTop_4, CType(4, Short))
        Me._oLnPcTop_4.Location = New System.Drawing.Point(72, 80)
        Me._oLnPcTop_4.Name = "_oLnPcTop_4"
        Me._oLnPcTop_4.Size = New System.Drawing.Size(1, 48)
        Me._oLnPcTop_4.TabIndex = 28
        '
        '_oLnPcTop_3
        '
        Me._oLnPcTop_3.BackColor = System.Drawing.Color.Yellow
        Me.oLnPcTop.SetIndex(Me._oLnPcTop_3, CType(3, Short))
        Me._oLnPcTop_3.Location = New System.Drawing.Point(64, 80)
        Me._oLnPcTop_3.Name = "_oLnPcTop_3"
        Me._oLnPcTop_3.Size = New System.Drawing.Size(1, 48)
        Me._oLnPcTop_3.TabIndex = 29
        '
        '_oLnPcTop_2
        '
        Me._oLnPcTop_2.BackColor = System.Drawing.Color.Yellow
        Me.oLnPcTop.SetIndex(Me._oLnPcTop_2, CType(2, Short))
        Me._oLnPcTop_2.Location = New System.Drawing.Point(56, 80)
        Me._oLnPcTop_2.Name = "_oLnPcTop_2"
        Me._oLnPcTop_2.Size = New System.Drawing.Size(1, 48)
        Me._oLnPcTop_2.TabIndex = 30
        '
        '_oLnPcTop_1
        '
        Me._oLnPcTop_1.BackColor = System.Drawing.Color.Yellow
        Me.oLnPcTop.SetIndex(Me._oLnPcTop_1, CType(1, Short))
        Me._oLnPcTop_1.Location = New System.Drawing.Point(48, 80)
        Me._oLnPcTop_1.Name = "_oLnPcTop_1"
        Me._oLnPcTop_1.Size = New System.Drawing.Size(1, 48)
        Me._oLnPcTop_1.TabIndex = 31
        '
        '_oSh_7
        '
        Me._oSh_7.BackColor = System.Drawing.Color.Red
        Me._oSh_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._oSh_7.ForeColor = System.Drawing.Color.Black
        Me.oSh.SetIndex(Me._oSh_7, CType(7, Short))
        Me._oSh_7.Location = New System.Drawing.Point(464, 136)
        Me._oSh_7.Name = "_oSh_7"
        Me._oSh_7.Size = New System.Drawing.Size(17, 17)
        Me._oSh_7.TabIndex = 32
        Me._oSh_7.Text = "_oSh_7"
        '
        '_oSh_6
        '
        Me._oSh_6.BackColor = System.Drawing.Color.Red
        Me._oSh_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._oSh_6.ForeColor = System.Drawing.Color.Black
        Me.oSh.SetIndex(Me._oSh_6, CType(6, Short))
        Me._oSh_6.Location = New System.Drawing.Point(412, 136)
        Me._oSh_6.Name = "_oSh_6"
        Me._oSh_6.Size = New System.Drawing.Size(17, 17)
        Me._oSh_6.TabIndex = 33
        Me._oSh_6.Text = "_oSh_6"
        '
        '_oSh_5
        '
        Me._oSh_5.BackColor = System.Drawing.Color.Red
        Me._oSh_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._oSh_5.ForeColor = System.Drawing.Color.Black
        Me.oSh.SetIndex(Me._oSh_5, CType(5, Short))
        Me._oSh_5.Location = New System.Drawing.Point(372, 136)
        Me._oSh_5.Name = "_oSh_5"
        Me._oSh_5.Size = New System.Drawing.Size(17, 17)
        Me._oSh_5.TabIndex = 34
        Me._oSh_5.Text = "_oSh_5"
        '
        '_oSh_4
        '
        Me._oSh_4.BackColor = System.Drawing.Color.Red
        Me._oSh_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._oSh_4.ForeColor = System.Drawing.Color.Black
        Me.oSh.SetIndex(Me._oSh_4, CType(4, Short))
        Me._oSh_4.Location = New System.Drawing.Point(328, 136)
        Me._oSh_4.Name = "_oSh_4"
        Me._oSh_4.Size = New System.Drawing.Size(17, 17)
        Me._oSh_4.TabIndex = 35
        Me._oSh_4.Text = "_oSh_4"
        '
        '_oSh_3
        '
        Me._oSh_3.BackColor = System.Drawing.Color.Red
        Me._oSh_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._oSh_3.ForeColor = System.Drawing.Color.Black
        Me.oSh.SetIndex(Me._oSh_3, CType(3, Short))
        Me._oSh_3.Location = New System.Drawing.Point(156, 132)
        Me._oSh_3.Name = "_oSh_3"
        Me._oSh_3.Size = New System.Drawing.Size(17, 17)
        Me._oSh_3.TabIndex = 36
        Me._oSh_3.Text = "_oSh_3"
        '
        '_oSh_2
        '
        Me._oSh_2.BackColor = System.Drawing.Color.Red
        Me._oSh_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._oSh_2.ForeColor = System.Drawing.Color.Black
        Me.oSh.SetIndex(Me._oSh_2, CType(2, Short))
        Me._oSh_2.Location = New System.Drawing.Point(116, 136)
        Me._oSh_2.Name = "_oSh_2"
        Me._oSh_2.Size = New System.Drawing.Size(17, 17)
        Me._oSh_2.TabIndex = 37
        Me._oSh_2.Text = "_oSh_2"
        '
        '_oSh_1
        '
        Me._oSh_1.BackColor = System.Drawing.Color.Red
        Me._oSh_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._oSh_1.ForeColor = System.Drawing.Color.Black
        Me.oSh.SetIndex(Me._oSh_1, CType(1, Short))
        Me._oSh_1.Location = New System.Drawing.Point(72, 132)
        Me._oSh_1.Name = "_oSh_1"
        Me._oSh_1.Size = New System.Drawing.Size(17, 17)
        Me._oSh_1.TabIndex = 38
        Me._oSh_1.Text = "_oSh_1"
        '
        '_oSh_0
        '
        Me._oSh_0.BackColor = System.Drawing.Color.Red
        Me._oSh_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._oSh_0.ForeColor = System.Drawing.Color.Black
        Me.oSh.SetIndex(Me._oSh_0, CType(0, Short))
        Me._oSh_0.Location = New System.Drawing.Point(28, 136)
        Me._oSh_0.Name = "_oSh_0"
        Me._oSh_0.Size = New System.Drawing.Size(17, 17)
        Me._oSh_0.TabIndex = 39
        Me._oSh_0.Text = "_oSh_0"
        '
        'oLbBody
        '
        Me.oLbBody.BackColor = System.Drawing.Color.Red
        Me.oLbBody.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.oLbBody.Cursor = System.Windows.Forms.Cursors.Default
        Me.oLbBody.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.oLbBody.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oLbBody.Location = New System.Drawing.Point(176, 92)
        Me.oLbBody.Name = "oLbBody"
        Me.oLbBody.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.oLbBody.Size = New System.Drawing.Size(109, 6)
        Me.oLbBody.TabIndex = 0
        '
        '_oLbTopPc_4
        '
        Me._oLbTopPc_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._oLbTopPc_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._oLbTopPc_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._oLbTopPc_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._oLbTopPc_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oLbTopPc.SetIndex(Me._oLbTopPc_4, CType(4, Short))
        Me._oLbTopPc_4.Location = New System.Drawing.Point(248, 72)
        Me._oLbTopPc_4.Name = "_oLbTopPc_4"
        Me._oLbTopPc_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._oLbTopPc_4.Size = New System.Drawing.Size(9, 9)
        Me._oLbTopPc_4.TabIndex = 18
        '
        '_oLbTopPc_3
        '
        Me._oLbTopPc_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._oLbTopPc_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._oLbTopPc_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._oLbTopPc_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._oLbTopPc_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oLbTopPc.SetIndex(Me._oLbTopPc_3, CType(3, Short))
        Me._oLbTopPc_3.Location = New System.Drawing.Point(232, 72)
        Me._oLbTopPc_3.Name = "_oLbTopPc_3"
        Me._oLbTopPc_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._oLbTopPc_3.Size = New System.Drawing.Size(9, 9)
        Me._oLbTopPc_3.TabIndex = 16
        '
        '_oLbTopPc_2
        '
        Me._oLbTopPc_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._oLbTopPc_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._oLbTopPc_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._oLbTopPc_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._oLbTopPc_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oLbTopPc.SetIndex(Me._oLbTopPc_2, CType(2, Short))
        Me._oLbTopPc_2.Location = New System.Drawing.Point(216, 72)
        Me._oLbTopPc_2.Name = "_oLbTopPc_2"
        Me._oLbTopPc_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._oLbTopPc_2.Size = New System.Drawing.Size(9, 9)
        Me._oLbTopPc_2.TabIndex = 14
        '
        '_oLbTopPc_1
        '
        Me._oLbTopPc_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._oLbTopPc_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._oLbTopPc_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._oLbTopPc_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._oLbTopPc_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oLbTopPc.SetIndex(Me._oLbTopPc_1, CType(1, Short))
        Me._oLbTopPc_1.Location = New System.Drawing.Point(200, 72)
        Me._oLbTopPc_1.Name = "_oLbTopPc_1"
        Me._oLbTopPc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._oLbTopPc_1.Size = New System.Drawing.Size(9, 9)
        Me._oLbTopPc_1.TabIndex = 12
        '
        'oLbHead
        '
        Me.oLbHead.BackColor = System.Drawing.Color.Red
        Me.oLbHead.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.oLbHead.Cursor = System.Windows.Forms.Cursors.Default
        Me.oLbHead.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.oLbHead.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oLbHead.Location = New System.Drawing.Point(432, 56)
        Me.oLbHead.Name = "oLbHead"
        Me.oLbHead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.oLbHead.Size = New System.Drawing.Size(25, 6)
        Me.oLbHead.TabIndex = 1
        '
        'oLbTail
        '
        Me.oLbTail.BackColor = System.Drawing.Color.Red
        Me.oLbTail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.oLbTail.Cursor = System.Windows.Forms.Cursors.Default
        Me.oLbTail.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.oLbTail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oLbTail.Location = New System.Drawing.Point(48, 56)
        Me.oLbTail.Name = "oLbTail"
        Me.oLbTail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.oLbTail.Size = New System.Drawing.Size(25, 8)
        Me.oLbTail.TabIndex = 2
        '
        '_oLbHv_3
        '
        Me._oLbHv_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._oLbHv_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._oLbHv_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._oLbHv_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._oLbHv_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oLbHv.SetIndex(Me._oLbHv_3, CType(3, Short))
        Me._oLbHv_3.Location = New System.Drawing.Point(352, 8)
        Me._oLbHv_3.Name = "_oLbHv_3"
        Me._oLbHv_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._oLbHv_3.Size = New System.Drawing.Size(17, 17)
        Me._oLbHv_3.TabIndex = 11
        Me._oLbHv_3.Text = "C"
        '
        '_oLbHv_2
        '
        Me._oLbHv_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._oLbHv_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._oLbHv_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._oLbHv_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._oLbHv_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oLbHv.SetIndex(Me._oLbHv_2, CType(2, Short))
        Me._oLbHv_2.Location = New System.Drawing.Point(328, 8)
        Me._oLbHv_2.Name = "_oLbHv_2"
        Me._oLbHv_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._oLbHv_2.Size = New System.Drawing.Size(17, 17)
        Me._oLbHv_2.TabIndex = 10
        Me._oLbHv_2.Text = "B"
        '
        '_oLbHv_1
        '
        Me._oLbHv_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._oLbHv_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._oLbHv_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._oLbHv_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._oLbHv_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.oLbHv.SetIndex(Me._oLbHv_1, CType(1, Short))
        Me._oLbHv_1.Location = New System.Drawing.Point(304, 8)
        Me._oLbHv_1.Name = "_oLbHv_1"
        Me._oLbHv_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._oLbHv_1.Size = New System.Drawing.Size(17, 17)
        Me._oLbHv_1.TabIndex = 9
        Me._oLbHv_1.Text = "A"
        '
        'oFmSho
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(688, 341)
        Me.Controls.Add(Me.oTxFolder)
        Me.Controls.Add(Me.oPbApply)
        Me.Controls.Add(Me.oPcTop)
        Me.Controls.Add(Me.oPcPlaten)
        Me.Controls.Add(Me.oPcBot)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._oLbBotPc_1)
        Me.Controls.Add(Me._oLbBotPc_2)
        Me.Controls.Add(Me._oLbBotPc_3)
        Me.Controls.Add(Me._oLbBotPc_4)
        Me.Controls.Add(Me._oLnPcBot_4)
        Me.Controls.Add(Me._oLnPcBot_3)
        Me.Controls.Add(Me._oLnPcBot_2)
        Me.Controls.Add(Me._oLnPcBot_1)
        Me.Controls.Add(Me._oLnPcTop_4)
        Me.Controls.Add(Me._oLnPcTop_3)
        Me.Controls.Add(Me._oLnPcTop_2)
        Me.Controls.Add(Me._oLnPcTop_1)
        Me.Controls.Add(Me._oSh_7)
        Me.Controls.Add(Me._oSh_6)
        Me.Controls.Add(Me._oSh_5)
        Me.Controls.Add(Me._oSh_4)
        Me.Controls.Add(Me._oSh_3)
        Me.Controls.Add(Me._oSh_2)
        Me.Controls.Add(Me._oSh_1)
        Me.Controls.Add(Me._oSh_0)
        Me.Controls.Add(Me.oLbBody)
        Me.Controls.Add(Me._oLbTopPc_4)
        Me.Controls.Add(Me._oLbTopPc_3)
        Me.Controls.Add(Me._oLbTopPc_2)
        Me.Controls.Add(Me._oLbTopPc_1)
        Me.Controls.Add(Me.oLbHead)
        Me.Controls.Add(Me.oLbTail)
        Me.Controls.Add(Me._oLbHv_3)
        Me.Controls.Add(Me._oLbHv_2)
        Me.Controls.Add(Me._oLbHv_1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(30, 20)
        Me.Name = "oFmSho"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Ridgeway Metals Inc. - 132"" Hot Strip Mill - 8 Inch Shear"
        Me.oPcTop.ResumeLayout(False)
        Me.oPcBot.ResumeLayout(False)
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.oLbBotPc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.oLbHv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.oLbTopPc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.oLnPcBot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.oLnPcTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.oSh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
