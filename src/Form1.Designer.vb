Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.clnApp = New System.Windows.Forms.CheckBox
        Me.lblDone = New System.Windows.Forms.Label
        Me.progBar = New System.Windows.Forms.ProgressBar
        Me.cmdScan = New System.Windows.Forms.Button
        Me.clnAll = New System.Windows.Forms.CheckBox
        Me.clnCook = New System.Windows.Forms.CheckBox
        Me.clnBin = New System.Windows.Forms.CheckBox
        Me.clnWeb = New System.Windows.Forms.CheckBox
        Me.clnLogs = New System.Windows.Forms.CheckBox
        Me.clnOffice = New System.Windows.Forms.CheckBox
        Me.clnRecent = New System.Windows.Forms.CheckBox
        Me.clnTmp = New System.Windows.Forms.CheckBox
        Me.clnDownload = New System.Windows.Forms.CheckBox
        Me.picBinNS = New System.Windows.Forms.PictureBox
        Me.picOffNS = New System.Windows.Forms.PictureBox
        Me.picRecNS = New System.Windows.Forms.PictureBox
        Me.cmdClean = New System.Windows.Forms.Button
        Me.picBinNO = New System.Windows.Forms.PictureBox
        Me.picBin = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.picOff = New System.Windows.Forms.PictureBox
        Me.picOffNO = New System.Windows.Forms.PictureBox
        Me.picRec = New System.Windows.Forms.PictureBox
        Me.picRecNO = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PicWebNo = New System.Windows.Forms.PictureBox
        Me.picDownNO = New System.Windows.Forms.PictureBox
        Me.picLogNO = New System.Windows.Forms.PictureBox
        Me.picCookNO = New System.Windows.Forms.PictureBox
        Me.lstLog = New System.Windows.Forms.ListBox
        Me.picWeb = New System.Windows.Forms.PictureBox
        Me.picTemp = New System.Windows.Forms.PictureBox
        Me.picDown = New System.Windows.Forms.PictureBox
        Me.picLog = New System.Windows.Forms.PictureBox
        Me.picCook = New System.Windows.Forms.PictureBox
        Me.PicWebNS = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PicTempNS = New System.Windows.Forms.PictureBox
        Me.picTempNo = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PicDownNS = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.picLogNS = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.picCookNS = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.picAppNS = New System.Windows.Forms.PictureBox
        Me.picAppNO = New System.Windows.Forms.PictureBox
        Me.picApp = New System.Windows.Forms.PictureBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.cmdLog = New System.Windows.Forms.Button
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.picWait = New System.Windows.Forms.PictureBox
        CType(Me.picBinNS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOffNS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRecNS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBinNO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOffNO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRecNO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicWebNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDownNO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogNO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCookNO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWeb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicWebNS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicTempNS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTempNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDownNS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogNS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCookNS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAppNS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAppNO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picApp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'clnApp
        '
        Me.clnApp.AutoSize = True
        Me.clnApp.BackColor = System.Drawing.Color.Transparent
        Me.clnApp.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clnApp.ForeColor = System.Drawing.Color.White
        Me.clnApp.Location = New System.Drawing.Point(48, 372)
        Me.clnApp.Name = "clnApp"
        Me.clnApp.Size = New System.Drawing.Size(220, 20)
        Me.clnApp.TabIndex = 140
        Me.clnApp.Text = "Clean Temporary App Data"
        Me.clnApp.UseVisualStyleBackColor = False
        '
        'lblDone
        '
        Me.lblDone.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDone.AutoSize = True
        Me.lblDone.BackColor = System.Drawing.Color.Transparent
        Me.lblDone.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDone.ForeColor = System.Drawing.Color.White
        Me.lblDone.Location = New System.Drawing.Point(527, 419)
        Me.lblDone.Name = "lblDone"
        Me.lblDone.Size = New System.Drawing.Size(45, 16)
        Me.lblDone.TabIndex = 135
        Me.lblDone.Text = "Done"
        Me.lblDone.Visible = False
        '
        'progBar
        '
        Me.progBar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.progBar.Location = New System.Drawing.Point(313, 416)
        Me.progBar.Name = "progBar"
        Me.progBar.Size = New System.Drawing.Size(451, 23)
        Me.progBar.TabIndex = 134
        '
        'cmdScan
        '
        Me.cmdScan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdScan.Location = New System.Drawing.Point(172, 410)
        Me.cmdScan.Name = "cmdScan"
        Me.cmdScan.Size = New System.Drawing.Size(121, 35)
        Me.cmdScan.TabIndex = 128
        Me.cmdScan.Text = "Scan"
        Me.cmdScan.UseVisualStyleBackColor = True
        '
        'clnAll
        '
        Me.clnAll.AutoSize = True
        Me.clnAll.BackColor = System.Drawing.Color.Transparent
        Me.clnAll.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clnAll.ForeColor = System.Drawing.Color.White
        Me.clnAll.Location = New System.Drawing.Point(47, 15)
        Me.clnAll.Name = "clnAll"
        Me.clnAll.Size = New System.Drawing.Size(90, 20)
        Me.clnAll.TabIndex = 127
        Me.clnAll.Text = "Clean All"
        Me.clnAll.UseVisualStyleBackColor = False
        '
        'clnCook
        '
        Me.clnCook.AutoSize = True
        Me.clnCook.BackColor = System.Drawing.Color.Transparent
        Me.clnCook.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clnCook.ForeColor = System.Drawing.Color.White
        Me.clnCook.Location = New System.Drawing.Point(47, 212)
        Me.clnCook.Name = "clnCook"
        Me.clnCook.Size = New System.Drawing.Size(136, 20)
        Me.clnCook.TabIndex = 126
        Me.clnCook.Text = "Delete Cookies"
        Me.clnCook.UseVisualStyleBackColor = False
        '
        'clnBin
        '
        Me.clnBin.AutoSize = True
        Me.clnBin.BackColor = System.Drawing.Color.Transparent
        Me.clnBin.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clnBin.ForeColor = System.Drawing.Color.White
        Me.clnBin.Location = New System.Drawing.Point(47, 331)
        Me.clnBin.Name = "clnBin"
        Me.clnBin.Size = New System.Drawing.Size(156, 20)
        Me.clnBin.TabIndex = 125
        Me.clnBin.Text = "Empty Recycle Bin"
        Me.clnBin.UseVisualStyleBackColor = False
        '
        'clnWeb
        '
        Me.clnWeb.AutoSize = True
        Me.clnWeb.BackColor = System.Drawing.Color.Transparent
        Me.clnWeb.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clnWeb.ForeColor = System.Drawing.Color.White
        Me.clnWeb.Location = New System.Drawing.Point(47, 46)
        Me.clnWeb.Name = "clnWeb"
        Me.clnWeb.Size = New System.Drawing.Size(252, 20)
        Me.clnWeb.TabIndex = 124
        Me.clnWeb.Text = "Clean Temporary Internet Files"
        Me.clnWeb.UseVisualStyleBackColor = False
        '
        'clnLogs
        '
        Me.clnLogs.AutoSize = True
        Me.clnLogs.BackColor = System.Drawing.Color.Transparent
        Me.clnLogs.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clnLogs.ForeColor = System.Drawing.Color.White
        Me.clnLogs.Location = New System.Drawing.Point(47, 173)
        Me.clnLogs.Name = "clnLogs"
        Me.clnLogs.Size = New System.Drawing.Size(107, 20)
        Me.clnLogs.TabIndex = 123
        Me.clnLogs.Text = "Clean Logs"
        Me.clnLogs.UseVisualStyleBackColor = False
        '
        'clnOffice
        '
        Me.clnOffice.AutoSize = True
        Me.clnOffice.BackColor = System.Drawing.Color.Transparent
        Me.clnOffice.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clnOffice.ForeColor = System.Drawing.Color.White
        Me.clnOffice.Location = New System.Drawing.Point(48, 289)
        Me.clnOffice.Name = "clnOffice"
        Me.clnOffice.Size = New System.Drawing.Size(179, 20)
        Me.clnOffice.TabIndex = 122
        Me.clnOffice.Text = "Office Temporary File"
        Me.clnOffice.UseVisualStyleBackColor = False
        '
        'clnRecent
        '
        Me.clnRecent.AutoSize = True
        Me.clnRecent.BackColor = System.Drawing.Color.Transparent
        Me.clnRecent.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clnRecent.ForeColor = System.Drawing.Color.White
        Me.clnRecent.Location = New System.Drawing.Point(47, 249)
        Me.clnRecent.Name = "clnRecent"
        Me.clnRecent.Size = New System.Drawing.Size(149, 20)
        Me.clnRecent.TabIndex = 121
        Me.clnRecent.Text = "Recently Opened"
        Me.clnRecent.UseVisualStyleBackColor = False
        '
        'clnTmp
        '
        Me.clnTmp.AutoSize = True
        Me.clnTmp.BackColor = System.Drawing.Color.Transparent
        Me.clnTmp.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clnTmp.ForeColor = System.Drawing.Color.White
        Me.clnTmp.Location = New System.Drawing.Point(47, 87)
        Me.clnTmp.Name = "clnTmp"
        Me.clnTmp.Size = New System.Drawing.Size(187, 20)
        Me.clnTmp.TabIndex = 120
        Me.clnTmp.Text = "Clean Temporary Files"
        Me.clnTmp.UseVisualStyleBackColor = False
        '
        'clnDownload
        '
        Me.clnDownload.AutoSize = True
        Me.clnDownload.BackColor = System.Drawing.Color.Transparent
        Me.clnDownload.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clnDownload.ForeColor = System.Drawing.Color.White
        Me.clnDownload.Location = New System.Drawing.Point(47, 129)
        Me.clnDownload.Name = "clnDownload"
        Me.clnDownload.Size = New System.Drawing.Size(152, 20)
        Me.clnDownload.TabIndex = 119
        Me.clnDownload.Text = "Clean Downloads"
        Me.clnDownload.UseVisualStyleBackColor = False
        '
        'picBinNS
        '
        Me.picBinNS.BackColor = System.Drawing.Color.Transparent
        Me.picBinNS.Image = CType(resources.GetObject("picBinNS.Image"), System.Drawing.Image)
        Me.picBinNS.Location = New System.Drawing.Point(6, 326)
        Me.picBinNS.Name = "picBinNS"
        Me.picBinNS.Size = New System.Drawing.Size(35, 35)
        Me.picBinNS.TabIndex = 116
        Me.picBinNS.TabStop = False
        Me.picBinNS.Visible = False
        '
        'picOffNS
        '
        Me.picOffNS.BackColor = System.Drawing.Color.Transparent
        Me.picOffNS.Image = CType(resources.GetObject("picOffNS.Image"), System.Drawing.Image)
        Me.picOffNS.Location = New System.Drawing.Point(6, 284)
        Me.picOffNS.Name = "picOffNS"
        Me.picOffNS.Size = New System.Drawing.Size(35, 35)
        Me.picOffNS.TabIndex = 113
        Me.picOffNS.TabStop = False
        Me.picOffNS.Visible = False
        '
        'picRecNS
        '
        Me.picRecNS.BackColor = System.Drawing.Color.Transparent
        Me.picRecNS.Image = CType(resources.GetObject("picRecNS.Image"), System.Drawing.Image)
        Me.picRecNS.Location = New System.Drawing.Point(6, 244)
        Me.picRecNS.Name = "picRecNS"
        Me.picRecNS.Size = New System.Drawing.Size(35, 35)
        Me.picRecNS.TabIndex = 110
        Me.picRecNS.TabStop = False
        Me.picRecNS.Visible = False
        '
        'cmdClean
        '
        Me.cmdClean.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClean.Location = New System.Drawing.Point(11, 410)
        Me.cmdClean.Name = "cmdClean"
        Me.cmdClean.Size = New System.Drawing.Size(121, 35)
        Me.cmdClean.TabIndex = 91
        Me.cmdClean.Text = "Clean"
        Me.cmdClean.UseVisualStyleBackColor = True
        '
        'picBinNO
        '
        Me.picBinNO.BackColor = System.Drawing.Color.Transparent
        Me.picBinNO.Image = CType(resources.GetObject("picBinNO.Image"), System.Drawing.Image)
        Me.picBinNO.Location = New System.Drawing.Point(6, 326)
        Me.picBinNO.Name = "picBinNO"
        Me.picBinNO.Size = New System.Drawing.Size(35, 35)
        Me.picBinNO.TabIndex = 115
        Me.picBinNO.TabStop = False
        Me.picBinNO.Visible = False
        '
        'picBin
        '
        Me.picBin.BackColor = System.Drawing.Color.Transparent
        Me.picBin.Image = CType(resources.GetObject("picBin.Image"), System.Drawing.Image)
        Me.picBin.Location = New System.Drawing.Point(6, 326)
        Me.picBin.Name = "picBin"
        Me.picBin.Size = New System.Drawing.Size(35, 35)
        Me.picBin.TabIndex = 114
        Me.picBin.TabStop = False
        Me.picBin.Visible = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(6, 326)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox8.TabIndex = 100
        Me.PictureBox8.TabStop = False
        '
        'picOff
        '
        Me.picOff.BackColor = System.Drawing.Color.Transparent
        Me.picOff.Image = CType(resources.GetObject("picOff.Image"), System.Drawing.Image)
        Me.picOff.Location = New System.Drawing.Point(6, 285)
        Me.picOff.Name = "picOff"
        Me.picOff.Size = New System.Drawing.Size(35, 35)
        Me.picOff.TabIndex = 111
        Me.picOff.TabStop = False
        Me.picOff.Visible = False
        '
        'picOffNO
        '
        Me.picOffNO.BackColor = System.Drawing.Color.Transparent
        Me.picOffNO.Image = CType(resources.GetObject("picOffNO.Image"), System.Drawing.Image)
        Me.picOffNO.Location = New System.Drawing.Point(6, 285)
        Me.picOffNO.Name = "picOffNO"
        Me.picOffNO.Size = New System.Drawing.Size(35, 35)
        Me.picOffNO.TabIndex = 112
        Me.picOffNO.TabStop = False
        Me.picOffNO.Visible = False
        '
        'picRec
        '
        Me.picRec.BackColor = System.Drawing.Color.Transparent
        Me.picRec.Image = CType(resources.GetObject("picRec.Image"), System.Drawing.Image)
        Me.picRec.Location = New System.Drawing.Point(6, 244)
        Me.picRec.Name = "picRec"
        Me.picRec.Size = New System.Drawing.Size(35, 35)
        Me.picRec.TabIndex = 108
        Me.picRec.TabStop = False
        Me.picRec.Visible = False
        '
        'picRecNO
        '
        Me.picRecNO.BackColor = System.Drawing.Color.Transparent
        Me.picRecNO.Image = CType(resources.GetObject("picRecNO.Image"), System.Drawing.Image)
        Me.picRecNO.Location = New System.Drawing.Point(6, 243)
        Me.picRecNO.Name = "picRecNO"
        Me.picRecNO.Size = New System.Drawing.Size(35, 35)
        Me.picRecNO.TabIndex = 109
        Me.picRecNO.TabStop = False
        Me.picRecNO.Visible = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(6, 244)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox6.TabIndex = 97
        Me.PictureBox6.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(6, 284)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox7.TabIndex = 98
        Me.PictureBox7.TabStop = False
        '
        'PicWebNo
        '
        Me.PicWebNo.BackColor = System.Drawing.Color.Transparent
        Me.PicWebNo.Image = CType(resources.GetObject("PicWebNo.Image"), System.Drawing.Image)
        Me.PicWebNo.Location = New System.Drawing.Point(6, 38)
        Me.PicWebNo.Name = "PicWebNo"
        Me.PicWebNo.Size = New System.Drawing.Size(35, 35)
        Me.PicWebNo.TabIndex = 101
        Me.PicWebNo.TabStop = False
        Me.PicWebNo.Visible = False
        '
        'picDownNO
        '
        Me.picDownNO.BackColor = System.Drawing.Color.Transparent
        Me.picDownNO.Image = CType(resources.GetObject("picDownNO.Image"), System.Drawing.Image)
        Me.picDownNO.Location = New System.Drawing.Point(5, 121)
        Me.picDownNO.Name = "picDownNO"
        Me.picDownNO.Size = New System.Drawing.Size(35, 35)
        Me.picDownNO.TabIndex = 104
        Me.picDownNO.TabStop = False
        Me.picDownNO.Visible = False
        '
        'picLogNO
        '
        Me.picLogNO.BackColor = System.Drawing.Color.Transparent
        Me.picLogNO.Image = CType(resources.GetObject("picLogNO.Image"), System.Drawing.Image)
        Me.picLogNO.Location = New System.Drawing.Point(5, 162)
        Me.picLogNO.Name = "picLogNO"
        Me.picLogNO.Size = New System.Drawing.Size(35, 35)
        Me.picLogNO.TabIndex = 106
        Me.picLogNO.TabStop = False
        Me.picLogNO.Visible = False
        '
        'picCookNO
        '
        Me.picCookNO.BackColor = System.Drawing.Color.Transparent
        Me.picCookNO.Image = CType(resources.GetObject("picCookNO.Image"), System.Drawing.Image)
        Me.picCookNO.Location = New System.Drawing.Point(6, 203)
        Me.picCookNO.Name = "picCookNO"
        Me.picCookNO.Size = New System.Drawing.Size(35, 35)
        Me.picCookNO.TabIndex = 117
        Me.picCookNO.TabStop = False
        Me.picCookNO.Visible = False
        '
        'lstLog
        '
        Me.lstLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstLog.FormattingEnabled = True
        Me.lstLog.HorizontalScrollbar = True
        Me.lstLog.Location = New System.Drawing.Point(325, 30)
        Me.lstLog.Name = "lstLog"
        Me.lstLog.ScrollAlwaysVisible = True
        Me.lstLog.Size = New System.Drawing.Size(449, 368)
        Me.lstLog.TabIndex = 90
        '
        'picWeb
        '
        Me.picWeb.BackColor = System.Drawing.Color.Transparent
        Me.picWeb.Image = CType(resources.GetObject("picWeb.Image"), System.Drawing.Image)
        Me.picWeb.Location = New System.Drawing.Point(7, 39)
        Me.picWeb.Name = "picWeb"
        Me.picWeb.Size = New System.Drawing.Size(35, 35)
        Me.picWeb.TabIndex = 129
        Me.picWeb.TabStop = False
        Me.picWeb.Visible = False
        '
        'picTemp
        '
        Me.picTemp.BackColor = System.Drawing.Color.Transparent
        Me.picTemp.Image = CType(resources.GetObject("picTemp.Image"), System.Drawing.Image)
        Me.picTemp.Location = New System.Drawing.Point(5, 79)
        Me.picTemp.Name = "picTemp"
        Me.picTemp.Size = New System.Drawing.Size(35, 35)
        Me.picTemp.TabIndex = 130
        Me.picTemp.TabStop = False
        Me.picTemp.Visible = False
        '
        'picDown
        '
        Me.picDown.BackColor = System.Drawing.Color.Transparent
        Me.picDown.Image = CType(resources.GetObject("picDown.Image"), System.Drawing.Image)
        Me.picDown.Location = New System.Drawing.Point(7, 121)
        Me.picDown.Name = "picDown"
        Me.picDown.Size = New System.Drawing.Size(35, 35)
        Me.picDown.TabIndex = 132
        Me.picDown.TabStop = False
        Me.picDown.Visible = False
        '
        'picLog
        '
        Me.picLog.BackColor = System.Drawing.Color.Transparent
        Me.picLog.Image = CType(resources.GetObject("picLog.Image"), System.Drawing.Image)
        Me.picLog.Location = New System.Drawing.Point(7, 162)
        Me.picLog.Name = "picLog"
        Me.picLog.Size = New System.Drawing.Size(35, 35)
        Me.picLog.TabIndex = 131
        Me.picLog.TabStop = False
        Me.picLog.Visible = False
        '
        'picCook
        '
        Me.picCook.BackColor = System.Drawing.Color.Transparent
        Me.picCook.Image = CType(resources.GetObject("picCook.Image"), System.Drawing.Image)
        Me.picCook.Location = New System.Drawing.Point(7, 203)
        Me.picCook.Name = "picCook"
        Me.picCook.Size = New System.Drawing.Size(35, 35)
        Me.picCook.TabIndex = 133
        Me.picCook.TabStop = False
        Me.picCook.Visible = False
        '
        'PicWebNS
        '
        Me.PicWebNS.BackColor = System.Drawing.Color.Transparent
        Me.PicWebNS.Image = CType(resources.GetObject("PicWebNS.Image"), System.Drawing.Image)
        Me.PicWebNS.Location = New System.Drawing.Point(7, 39)
        Me.PicWebNS.Name = "PicWebNS"
        Me.PicWebNS.Size = New System.Drawing.Size(35, 35)
        Me.PicWebNS.TabIndex = 102
        Me.PicWebNS.TabStop = False
        Me.PicWebNS.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(6, 38)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox1.TabIndex = 92
        Me.PictureBox1.TabStop = False
        '
        'PicTempNS
        '
        Me.PicTempNS.BackColor = System.Drawing.Color.Transparent
        Me.PicTempNS.Image = CType(resources.GetObject("PicTempNS.Image"), System.Drawing.Image)
        Me.PicTempNS.Location = New System.Drawing.Point(5, 80)
        Me.PicTempNS.Name = "PicTempNS"
        Me.PicTempNS.Size = New System.Drawing.Size(35, 35)
        Me.PicTempNS.TabIndex = 103
        Me.PicTempNS.TabStop = False
        Me.PicTempNS.Visible = False
        '
        'picTempNo
        '
        Me.picTempNo.BackColor = System.Drawing.Color.Transparent
        Me.picTempNo.Image = CType(resources.GetObject("picTempNo.Image"), System.Drawing.Image)
        Me.picTempNo.Location = New System.Drawing.Point(6, 79)
        Me.picTempNo.Name = "picTempNo"
        Me.picTempNo.Size = New System.Drawing.Size(35, 35)
        Me.picTempNo.TabIndex = 99
        Me.picTempNo.TabStop = False
        Me.picTempNo.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(6, 79)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox2.TabIndex = 93
        Me.PictureBox2.TabStop = False
        '
        'PicDownNS
        '
        Me.PicDownNS.BackColor = System.Drawing.Color.Transparent
        Me.PicDownNS.Image = CType(resources.GetObject("PicDownNS.Image"), System.Drawing.Image)
        Me.PicDownNS.Location = New System.Drawing.Point(7, 120)
        Me.PicDownNS.Name = "PicDownNS"
        Me.PicDownNS.Size = New System.Drawing.Size(35, 35)
        Me.PicDownNS.TabIndex = 105
        Me.PicDownNS.TabStop = False
        Me.PicDownNS.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(6, 121)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox3.TabIndex = 94
        Me.PictureBox3.TabStop = False
        '
        'picLogNS
        '
        Me.picLogNS.BackColor = System.Drawing.Color.Transparent
        Me.picLogNS.Image = CType(resources.GetObject("picLogNS.Image"), System.Drawing.Image)
        Me.picLogNS.Location = New System.Drawing.Point(5, 162)
        Me.picLogNS.Name = "picLogNS"
        Me.picLogNS.Size = New System.Drawing.Size(35, 35)
        Me.picLogNS.TabIndex = 107
        Me.picLogNS.TabStop = False
        Me.picLogNS.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(6, 162)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox4.TabIndex = 95
        Me.PictureBox4.TabStop = False
        '
        'picCookNS
        '
        Me.picCookNS.BackColor = System.Drawing.Color.Transparent
        Me.picCookNS.Image = CType(resources.GetObject("picCookNS.Image"), System.Drawing.Image)
        Me.picCookNS.Location = New System.Drawing.Point(6, 203)
        Me.picCookNS.Name = "picCookNS"
        Me.picCookNS.Size = New System.Drawing.Size(35, 35)
        Me.picCookNS.TabIndex = 118
        Me.picCookNS.TabStop = False
        Me.picCookNS.Visible = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(6, 203)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox5.TabIndex = 96
        Me.PictureBox5.TabStop = False
        '
        'picAppNS
        '
        Me.picAppNS.BackColor = System.Drawing.Color.Transparent
        Me.picAppNS.Image = CType(resources.GetObject("picAppNS.Image"), System.Drawing.Image)
        Me.picAppNS.Location = New System.Drawing.Point(7, 367)
        Me.picAppNS.Name = "picAppNS"
        Me.picAppNS.Size = New System.Drawing.Size(35, 35)
        Me.picAppNS.TabIndex = 139
        Me.picAppNS.TabStop = False
        Me.picAppNS.Visible = False
        '
        'picAppNO
        '
        Me.picAppNO.BackColor = System.Drawing.Color.Transparent
        Me.picAppNO.Image = CType(resources.GetObject("picAppNO.Image"), System.Drawing.Image)
        Me.picAppNO.Location = New System.Drawing.Point(7, 367)
        Me.picAppNO.Name = "picAppNO"
        Me.picAppNO.Size = New System.Drawing.Size(35, 35)
        Me.picAppNO.TabIndex = 138
        Me.picAppNO.TabStop = False
        Me.picAppNO.Visible = False
        '
        'picApp
        '
        Me.picApp.BackColor = System.Drawing.Color.Transparent
        Me.picApp.Image = CType(resources.GetObject("picApp.Image"), System.Drawing.Image)
        Me.picApp.Location = New System.Drawing.Point(7, 367)
        Me.picApp.Name = "picApp"
        Me.picApp.Size = New System.Drawing.Size(35, 35)
        Me.picApp.TabIndex = 137
        Me.picApp.TabStop = False
        Me.picApp.Visible = False
        '
        'PictureBox12
        '
        Me.PictureBox12.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(7, 367)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox12.TabIndex = 136
        Me.PictureBox12.TabStop = False
        '
        'cmdLog
        '
        Me.cmdLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLog.Location = New System.Drawing.Point(714, 416)
        Me.cmdLog.Name = "cmdLog"
        Me.cmdLog.Size = New System.Drawing.Size(75, 23)
        Me.cmdLog.TabIndex = 141
        Me.cmdLog.Text = "Save Log"
        Me.cmdLog.UseVisualStyleBackColor = True
        Me.cmdLog.Visible = False
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(299, 15)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(500, 408)
        Me.PictureBox9.TabIndex = 142
        Me.PictureBox9.TabStop = False
        '
        'picWait
        '
        Me.picWait.BackColor = System.Drawing.Color.White
        Me.picWait.Image = CType(resources.GetObject("picWait.Image"), System.Drawing.Image)
        Me.picWait.Location = New System.Drawing.Point(729, 33)
        Me.picWait.Name = "picWait"
        Me.picWait.Size = New System.Drawing.Size(25, 24)
        Me.picWait.TabIndex = 143
        Me.picWait.TabStop = False
        Me.picWait.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.ClientSize = New System.Drawing.Size(798, 460)
        Me.Controls.Add(Me.picWait)
        Me.Controls.Add(Me.cmdLog)
        Me.Controls.Add(Me.clnApp)
        Me.Controls.Add(Me.lblDone)
        Me.Controls.Add(Me.progBar)
        Me.Controls.Add(Me.cmdScan)
        Me.Controls.Add(Me.clnAll)
        Me.Controls.Add(Me.clnCook)
        Me.Controls.Add(Me.clnBin)
        Me.Controls.Add(Me.clnWeb)
        Me.Controls.Add(Me.clnLogs)
        Me.Controls.Add(Me.clnOffice)
        Me.Controls.Add(Me.clnRecent)
        Me.Controls.Add(Me.clnTmp)
        Me.Controls.Add(Me.clnDownload)
        Me.Controls.Add(Me.picBinNS)
        Me.Controls.Add(Me.picOffNS)
        Me.Controls.Add(Me.picRecNS)
        Me.Controls.Add(Me.cmdClean)
        Me.Controls.Add(Me.picBinNO)
        Me.Controls.Add(Me.picBin)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.picOff)
        Me.Controls.Add(Me.picOffNO)
        Me.Controls.Add(Me.picRec)
        Me.Controls.Add(Me.picRecNO)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PicWebNo)
        Me.Controls.Add(Me.picDownNO)
        Me.Controls.Add(Me.picLogNO)
        Me.Controls.Add(Me.picCookNO)
        Me.Controls.Add(Me.lstLog)
        Me.Controls.Add(Me.picWeb)
        Me.Controls.Add(Me.picTemp)
        Me.Controls.Add(Me.picDown)
        Me.Controls.Add(Me.picLog)
        Me.Controls.Add(Me.picCook)
        Me.Controls.Add(Me.PicWebNS)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PicTempNS)
        Me.Controls.Add(Me.picTempNo)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PicDownNS)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.picLogNS)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.picCookNS)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.picAppNS)
        Me.Controls.Add(Me.picAppNO)
        Me.Controls.Add(Me.picApp)
        Me.Controls.Add(Me.PictureBox12)
        Me.Controls.Add(Me.PictureBox9)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "CleanMe"
        CType(Me.picBinNS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOffNS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRecNS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBinNO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOffNO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRecNO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicWebNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDownNO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogNO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCookNO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWeb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicWebNS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicTempNS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTempNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDownNS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogNS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCookNS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAppNS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAppNO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picApp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
