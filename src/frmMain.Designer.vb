<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAffLink = New System.Windows.Forms.TextBox()
        Me.btnGo = New System.Windows.Forms.Button()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtContent = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtVideo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtImgLink = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.picItem = New System.Windows.Forms.PictureBox()
        Me.btnCopyTitle = New System.Windows.Forms.Button()
        Me.btnCopyContent = New System.Windows.Forms.Button()
        Me.btnCopyVideoLink = New System.Windows.Forms.Button()
        Me.btnCopyImageLink = New System.Windows.Forms.Button()
        Me.btnCopyImage = New System.Windows.Forms.Button()
        Me.btnFbLink = New System.Windows.Forms.Button()
        Me.txtFbLink = New System.Windows.Forms.TextBox()
        Me.btnWpLink = New System.Windows.Forms.Button()
        Me.txtWpLink = New System.Windows.Forms.TextBox()
        Me.btnTgLink = New System.Windows.Forms.Button()
        Me.txtTgLink = New System.Windows.Forms.TextBox()
        Me.chkFbLink = New System.Windows.Forms.CheckBox()
        Me.chkWpLink = New System.Windows.Forms.CheckBox()
        Me.chkTgLink = New System.Windows.Forms.CheckBox()
        Me.txtBody = New System.Windows.Forms.TextBox()
        Me.btnCopyBody = New System.Windows.Forms.Button()
        Me.btnCopyRegular = New System.Windows.Forms.Button()
        Me.txtRegular = New System.Windows.Forms.TextBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblCurrentVersion = New System.Windows.Forms.Label()
        Me.btnRefreshChanges = New System.Windows.Forms.Button()
        Me.picTitle = New System.Windows.Forms.PictureBox()
        Me.txtHodaaot = New System.Windows.Forms.TextBox()
        Me.lblHodaaot = New System.Windows.Forms.Label()
        Me.tlpPirsomot = New System.Windows.Forms.TableLayoutPanel()
        Me.lblAdTitle = New System.Windows.Forms.Label()
        Me.lblAdClickHere = New System.Windows.Forms.LinkLabel()
        Me.picAd = New System.Windows.Forms.PictureBox()
        Me.tmrNow = New System.Windows.Forms.Timer(Me.components)
        Me.lblTime = New System.Windows.Forms.Label()
        Me.lnlContact = New System.Windows.Forms.LinkLabel()
        Me.lstAdsInSoftware = New System.Windows.Forms.ListBox()
        Me.chkPersonalContent = New System.Windows.Forms.CheckBox()
        Me.txtPersonalContent = New System.Windows.Forms.TextBox()
        Me.btnPersonalContent = New System.Windows.Forms.Button()
        CType(Me.picItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpPirsomot.SuspendLayout()
        CType(Me.picAd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(8, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Your AliExpress Affiliate link:"
        '
        'txtAffLink
        '
        Me.txtAffLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtAffLink.ForeColor = System.Drawing.Color.Maroon
        Me.txtAffLink.Location = New System.Drawing.Point(9, 83)
        Me.txtAffLink.Name = "txtAffLink"
        Me.txtAffLink.Size = New System.Drawing.Size(342, 20)
        Me.txtAffLink.TabIndex = 1
        '
        'btnGo
        '
        Me.btnGo.BackColor = System.Drawing.Color.Pink
        Me.btnGo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnGo.Location = New System.Drawing.Point(355, 75)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(41, 35)
        Me.btnGo.TabIndex = 2
        Me.btnGo.Text = "Go"
        Me.btnGo.UseVisualStyleBackColor = False
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(69, 125)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(282, 20)
        Me.txtTitle.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(37, 125)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Title:"
        '
        'txtContent
        '
        Me.txtContent.Location = New System.Drawing.Point(69, 150)
        Me.txtContent.Multiline = True
        Me.txtContent.Name = "txtContent"
        Me.txtContent.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtContent.Size = New System.Drawing.Size(282, 102)
        Me.txtContent.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 150)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Content:"
        '
        'txtVideo
        '
        Me.txtVideo.Location = New System.Drawing.Point(69, 257)
        Me.txtVideo.Name = "txtVideo"
        Me.txtVideo.Size = New System.Drawing.Size(282, 20)
        Me.txtVideo.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 257)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Video Link:"
        '
        'txtImgLink
        '
        Me.txtImgLink.Location = New System.Drawing.Point(69, 282)
        Me.txtImgLink.Name = "txtImgLink"
        Me.txtImgLink.Size = New System.Drawing.Size(282, 20)
        Me.txtImgLink.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 282)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Image Link:"
        '
        'picItem
        '
        Me.picItem.Location = New System.Drawing.Point(69, 307)
        Me.picItem.Name = "picItem"
        Me.picItem.Size = New System.Drawing.Size(281, 170)
        Me.picItem.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picItem.TabIndex = 11
        Me.picItem.TabStop = False
        '
        'btnCopyTitle
        '
        Me.btnCopyTitle.Location = New System.Drawing.Point(355, 125)
        Me.btnCopyTitle.Name = "btnCopyTitle"
        Me.btnCopyTitle.Size = New System.Drawing.Size(41, 20)
        Me.btnCopyTitle.TabIndex = 12
        Me.btnCopyTitle.Text = "Copy"
        Me.btnCopyTitle.UseVisualStyleBackColor = True
        '
        'btnCopyContent
        '
        Me.btnCopyContent.Location = New System.Drawing.Point(355, 189)
        Me.btnCopyContent.Name = "btnCopyContent"
        Me.btnCopyContent.Size = New System.Drawing.Size(41, 20)
        Me.btnCopyContent.TabIndex = 13
        Me.btnCopyContent.Text = "Copy"
        Me.btnCopyContent.UseVisualStyleBackColor = True
        '
        'btnCopyVideoLink
        '
        Me.btnCopyVideoLink.Location = New System.Drawing.Point(355, 257)
        Me.btnCopyVideoLink.Name = "btnCopyVideoLink"
        Me.btnCopyVideoLink.Size = New System.Drawing.Size(41, 20)
        Me.btnCopyVideoLink.TabIndex = 14
        Me.btnCopyVideoLink.Text = "Copy"
        Me.btnCopyVideoLink.UseVisualStyleBackColor = True
        '
        'btnCopyImageLink
        '
        Me.btnCopyImageLink.Location = New System.Drawing.Point(355, 282)
        Me.btnCopyImageLink.Name = "btnCopyImageLink"
        Me.btnCopyImageLink.Size = New System.Drawing.Size(41, 20)
        Me.btnCopyImageLink.TabIndex = 15
        Me.btnCopyImageLink.Text = "Copy"
        Me.btnCopyImageLink.UseVisualStyleBackColor = True
        '
        'btnCopyImage
        '
        Me.btnCopyImage.Location = New System.Drawing.Point(355, 381)
        Me.btnCopyImage.Name = "btnCopyImage"
        Me.btnCopyImage.Size = New System.Drawing.Size(41, 20)
        Me.btnCopyImage.TabIndex = 16
        Me.btnCopyImage.Text = "Copy"
        Me.btnCopyImage.UseVisualStyleBackColor = True
        '
        'btnFbLink
        '
        Me.btnFbLink.Location = New System.Drawing.Point(671, 272)
        Me.btnFbLink.Name = "btnFbLink"
        Me.btnFbLink.Size = New System.Drawing.Size(41, 20)
        Me.btnFbLink.TabIndex = 19
        Me.btnFbLink.Text = "Save"
        Me.btnFbLink.UseVisualStyleBackColor = True
        '
        'txtFbLink
        '
        Me.txtFbLink.Location = New System.Drawing.Point(432, 272)
        Me.txtFbLink.Name = "txtFbLink"
        Me.txtFbLink.Size = New System.Drawing.Size(233, 20)
        Me.txtFbLink.TabIndex = 18
        '
        'btnWpLink
        '
        Me.btnWpLink.Location = New System.Drawing.Point(671, 317)
        Me.btnWpLink.Name = "btnWpLink"
        Me.btnWpLink.Size = New System.Drawing.Size(41, 20)
        Me.btnWpLink.TabIndex = 22
        Me.btnWpLink.Text = "Save"
        Me.btnWpLink.UseVisualStyleBackColor = True
        '
        'txtWpLink
        '
        Me.txtWpLink.Location = New System.Drawing.Point(432, 317)
        Me.txtWpLink.Name = "txtWpLink"
        Me.txtWpLink.Size = New System.Drawing.Size(233, 20)
        Me.txtWpLink.TabIndex = 21
        '
        'btnTgLink
        '
        Me.btnTgLink.Location = New System.Drawing.Point(671, 362)
        Me.btnTgLink.Name = "btnTgLink"
        Me.btnTgLink.Size = New System.Drawing.Size(41, 20)
        Me.btnTgLink.TabIndex = 25
        Me.btnTgLink.Text = "Save"
        Me.btnTgLink.UseVisualStyleBackColor = True
        '
        'txtTgLink
        '
        Me.txtTgLink.Location = New System.Drawing.Point(432, 362)
        Me.txtTgLink.Name = "txtTgLink"
        Me.txtTgLink.Size = New System.Drawing.Size(233, 20)
        Me.txtTgLink.TabIndex = 24
        '
        'chkFbLink
        '
        Me.chkFbLink.AutoSize = True
        Me.chkFbLink.Location = New System.Drawing.Point(432, 253)
        Me.chkFbLink.Name = "chkFbLink"
        Me.chkFbLink.Size = New System.Drawing.Size(94, 17)
        Me.chkFbLink.TabIndex = 26
        Me.chkFbLink.Text = "FaceBook link"
        Me.chkFbLink.UseVisualStyleBackColor = True
        '
        'chkWpLink
        '
        Me.chkWpLink.AutoSize = True
        Me.chkWpLink.Location = New System.Drawing.Point(432, 298)
        Me.chkWpLink.Name = "chkWpLink"
        Me.chkWpLink.Size = New System.Drawing.Size(101, 17)
        Me.chkWpLink.TabIndex = 27
        Me.chkWpLink.Text = "Whatsapp Link:"
        Me.chkWpLink.UseVisualStyleBackColor = True
        '
        'chkTgLink
        '
        Me.chkTgLink.AutoSize = True
        Me.chkTgLink.Location = New System.Drawing.Point(432, 342)
        Me.chkTgLink.Name = "chkTgLink"
        Me.chkTgLink.Size = New System.Drawing.Size(96, 17)
        Me.chkTgLink.TabIndex = 28
        Me.chkTgLink.Text = "Telegram Link:"
        Me.chkTgLink.UseVisualStyleBackColor = True
        '
        'txtBody
        '
        Me.txtBody.Location = New System.Drawing.Point(12, 440)
        Me.txtBody.Multiline = True
        Me.txtBody.Name = "txtBody"
        Me.txtBody.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtBody.Size = New System.Drawing.Size(30, 37)
        Me.txtBody.TabIndex = 29
        Me.txtBody.Visible = False
        '
        'btnCopyBody
        '
        Me.btnCopyBody.Location = New System.Drawing.Point(432, 135)
        Me.btnCopyBody.Name = "btnCopyBody"
        Me.btnCopyBody.Size = New System.Drawing.Size(130, 102)
        Me.btnCopyBody.TabIndex = 31
        Me.btnCopyBody.Text = "Copy - Html Format"
        Me.btnCopyBody.UseVisualStyleBackColor = True
        '
        'btnCopyRegular
        '
        Me.btnCopyRegular.Location = New System.Drawing.Point(577, 135)
        Me.btnCopyRegular.Name = "btnCopyRegular"
        Me.btnCopyRegular.Size = New System.Drawing.Size(137, 102)
        Me.btnCopyRegular.TabIndex = 34
        Me.btnCopyRegular.Text = "Copy - Regular Format"
        Me.btnCopyRegular.UseVisualStyleBackColor = True
        '
        'txtRegular
        '
        Me.txtRegular.Location = New System.Drawing.Point(13, 397)
        Me.txtRegular.Multiline = True
        Me.txtRegular.Name = "txtRegular"
        Me.txtRegular.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtRegular.Size = New System.Drawing.Size(30, 37)
        Me.txtRegular.TabIndex = 35
        Me.txtRegular.Visible = False
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnClear.Location = New System.Drawing.Point(432, 75)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(282, 45)
        Me.btnClear.TabIndex = 36
        Me.btnClear.Text = "Clear All"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 13)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "Version:"
        '
        'lblCurrentVersion
        '
        Me.lblCurrentVersion.AutoSize = True
        Me.lblCurrentVersion.Location = New System.Drawing.Point(50, 25)
        Me.lblCurrentVersion.Name = "lblCurrentVersion"
        Me.lblCurrentVersion.Size = New System.Drawing.Size(64, 13)
        Me.lblCurrentVersion.TabIndex = 38
        Me.lblCurrentVersion.Text = "00.00.00.00"
        '
        'btnRefreshChanges
        '
        Me.btnRefreshChanges.Location = New System.Drawing.Point(11, 216)
        Me.btnRefreshChanges.Name = "btnRefreshChanges"
        Me.btnRefreshChanges.Size = New System.Drawing.Size(52, 36)
        Me.btnRefreshChanges.TabIndex = 39
        Me.btnRefreshChanges.Text = "Refresh Changes"
        Me.btnRefreshChanges.UseVisualStyleBackColor = True
        '
        'picTitle
        '
        Me.picTitle.Location = New System.Drawing.Point(175, 9)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(453, 60)
        Me.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTitle.TabIndex = 40
        Me.picTitle.TabStop = False
        '
        'txtHodaaot
        '
        Me.txtHodaaot.ForeColor = System.Drawing.Color.Green
        Me.txtHodaaot.Location = New System.Drawing.Point(13, 520)
        Me.txtHodaaot.Multiline = True
        Me.txtHodaaot.Name = "txtHodaaot"
        Me.txtHodaaot.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtHodaaot.Size = New System.Drawing.Size(337, 102)
        Me.txtHodaaot.TabIndex = 41
        '
        'lblHodaaot
        '
        Me.lblHodaaot.AutoSize = True
        Me.lblHodaaot.ForeColor = System.Drawing.Color.Green
        Me.lblHodaaot.Location = New System.Drawing.Point(11, 504)
        Me.lblHodaaot.Name = "lblHodaaot"
        Me.lblHodaaot.Size = New System.Drawing.Size(73, 13)
        Me.lblHodaaot.TabIndex = 42
        Me.lblHodaaot.Text = "Messages for:"
        '
        'tlpPirsomot
        '
        Me.tlpPirsomot.BackColor = System.Drawing.Color.Transparent
        Me.tlpPirsomot.ColumnCount = 2
        Me.tlpPirsomot.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.tlpPirsomot.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.tlpPirsomot.Controls.Add(Me.lblAdTitle, 0, 0)
        Me.tlpPirsomot.Controls.Add(Me.lblAdClickHere, 0, 1)
        Me.tlpPirsomot.Controls.Add(Me.picAd, 1, 0)
        Me.tlpPirsomot.Location = New System.Drawing.Point(356, 493)
        Me.tlpPirsomot.Name = "tlpPirsomot"
        Me.tlpPirsomot.RowCount = 2
        Me.tlpPirsomot.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.tlpPirsomot.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.tlpPirsomot.Size = New System.Drawing.Size(358, 129)
        Me.tlpPirsomot.TabIndex = 401
        '
        'lblAdTitle
        '
        Me.lblAdTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblAdTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAdTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblAdTitle.ForeColor = System.Drawing.Color.Green
        Me.lblAdTitle.Location = New System.Drawing.Point(3, 0)
        Me.lblAdTitle.Name = "lblAdTitle"
        Me.lblAdTitle.Size = New System.Drawing.Size(226, 90)
        Me.lblAdTitle.TabIndex = 352
        Me.lblAdTitle.Text = "Ad Text Line 1"
        Me.lblAdTitle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblAdClickHere
        '
        Me.lblAdClickHere.AutoSize = True
        Me.lblAdClickHere.BackColor = System.Drawing.Color.Transparent
        Me.lblAdClickHere.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAdClickHere.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblAdClickHere.Location = New System.Drawing.Point(3, 90)
        Me.lblAdClickHere.Name = "lblAdClickHere"
        Me.lblAdClickHere.Size = New System.Drawing.Size(226, 39)
        Me.lblAdClickHere.TabIndex = 351
        Me.lblAdClickHere.TabStop = True
        Me.lblAdClickHere.Text = "Click Here!"
        Me.lblAdClickHere.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picAd
        '
        Me.picAd.BackColor = System.Drawing.Color.Transparent
        Me.picAd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAd.Location = New System.Drawing.Point(235, 3)
        Me.picAd.Name = "picAd"
        Me.tlpPirsomot.SetRowSpan(Me.picAd, 2)
        Me.picAd.Size = New System.Drawing.Size(120, 123)
        Me.picAd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picAd.TabIndex = 362
        Me.picAd.TabStop = False
        '
        'tmrNow
        '
        Me.tmrNow.Enabled = True
        Me.tmrNow.Interval = 1000
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.BackColor = System.Drawing.Color.Transparent
        Me.lblTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblTime.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblTime.Location = New System.Drawing.Point(662, 35)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(49, 13)
        Me.lblTime.TabIndex = 402
        Me.lblTime.Text = "00:00:00"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnlContact
        '
        Me.lnlContact.AutoSize = True
        Me.lnlContact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lnlContact.Location = New System.Drawing.Point(276, 504)
        Me.lnlContact.Name = "lnlContact"
        Me.lnlContact.Size = New System.Drawing.Size(74, 13)
        Me.lnlContact.TabIndex = 403
        Me.lnlContact.TabStop = True
        Me.lnlContact.Text = "Contact Us!"
        Me.lnlContact.Visible = False
        '
        'lstAdsInSoftware
        '
        Me.lstAdsInSoftware.FormattingEnabled = True
        Me.lstAdsInSoftware.Location = New System.Drawing.Point(13, 352)
        Me.lstAdsInSoftware.Name = "lstAdsInSoftware"
        Me.lstAdsInSoftware.Size = New System.Drawing.Size(30, 30)
        Me.lstAdsInSoftware.TabIndex = 414
        '
        'chkPersonalContent
        '
        Me.chkPersonalContent.AutoSize = True
        Me.chkPersonalContent.Location = New System.Drawing.Point(432, 388)
        Me.chkPersonalContent.Name = "chkPersonalContent"
        Me.chkPersonalContent.Size = New System.Drawing.Size(113, 17)
        Me.chkPersonalContent.TabIndex = 415
        Me.chkPersonalContent.Text = "Your Own Content"
        Me.chkPersonalContent.UseVisualStyleBackColor = True
        '
        'txtPersonalContent
        '
        Me.txtPersonalContent.Location = New System.Drawing.Point(432, 411)
        Me.txtPersonalContent.Multiline = True
        Me.txtPersonalContent.Name = "txtPersonalContent"
        Me.txtPersonalContent.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtPersonalContent.Size = New System.Drawing.Size(233, 66)
        Me.txtPersonalContent.TabIndex = 416
        '
        'btnPersonalContent
        '
        Me.btnPersonalContent.Location = New System.Drawing.Point(671, 411)
        Me.btnPersonalContent.Name = "btnPersonalContent"
        Me.btnPersonalContent.Size = New System.Drawing.Size(41, 20)
        Me.btnPersonalContent.TabIndex = 417
        Me.btnPersonalContent.Text = "Save"
        Me.btnPersonalContent.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(738, 634)
        Me.Controls.Add(Me.btnPersonalContent)
        Me.Controls.Add(Me.txtPersonalContent)
        Me.Controls.Add(Me.chkPersonalContent)
        Me.Controls.Add(Me.lstAdsInSoftware)
        Me.Controls.Add(Me.lnlContact)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.tlpPirsomot)
        Me.Controls.Add(Me.lblHodaaot)
        Me.Controls.Add(Me.txtHodaaot)
        Me.Controls.Add(Me.picTitle)
        Me.Controls.Add(Me.btnRefreshChanges)
        Me.Controls.Add(Me.lblCurrentVersion)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.txtRegular)
        Me.Controls.Add(Me.btnCopyRegular)
        Me.Controls.Add(Me.btnCopyBody)
        Me.Controls.Add(Me.txtBody)
        Me.Controls.Add(Me.chkTgLink)
        Me.Controls.Add(Me.chkWpLink)
        Me.Controls.Add(Me.chkFbLink)
        Me.Controls.Add(Me.btnTgLink)
        Me.Controls.Add(Me.txtTgLink)
        Me.Controls.Add(Me.btnWpLink)
        Me.Controls.Add(Me.txtWpLink)
        Me.Controls.Add(Me.btnFbLink)
        Me.Controls.Add(Me.txtFbLink)
        Me.Controls.Add(Me.btnCopyImage)
        Me.Controls.Add(Me.btnCopyImageLink)
        Me.Controls.Add(Me.btnCopyVideoLink)
        Me.Controls.Add(Me.btnCopyContent)
        Me.Controls.Add(Me.btnCopyTitle)
        Me.Controls.Add(Me.picItem)
        Me.Controls.Add(Me.txtImgLink)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtVideo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtContent)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnGo)
        Me.Controls.Add(Me.txtAffLink)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AffilliExpress"
        CType(Me.picItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpPirsomot.ResumeLayout(False)
        Me.tlpPirsomot.PerformLayout()
        CType(Me.picAd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAffLink As System.Windows.Forms.TextBox
    Friend WithEvents btnGo As System.Windows.Forms.Button
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtContent As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtVideo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtImgLink As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents picItem As System.Windows.Forms.PictureBox
    Friend WithEvents btnCopyTitle As System.Windows.Forms.Button
    Friend WithEvents btnCopyContent As System.Windows.Forms.Button
    Friend WithEvents btnCopyVideoLink As System.Windows.Forms.Button
    Friend WithEvents btnCopyImageLink As System.Windows.Forms.Button
    Friend WithEvents btnCopyImage As System.Windows.Forms.Button
    Friend WithEvents btnFbLink As System.Windows.Forms.Button
    Friend WithEvents txtFbLink As System.Windows.Forms.TextBox
    Friend WithEvents btnWpLink As System.Windows.Forms.Button
    Friend WithEvents txtWpLink As System.Windows.Forms.TextBox
    Friend WithEvents btnTgLink As System.Windows.Forms.Button
    Friend WithEvents txtTgLink As System.Windows.Forms.TextBox
    Friend WithEvents chkFbLink As System.Windows.Forms.CheckBox
    Friend WithEvents chkWpLink As System.Windows.Forms.CheckBox
    Friend WithEvents chkTgLink As System.Windows.Forms.CheckBox
    Friend WithEvents txtBody As System.Windows.Forms.TextBox
    Friend WithEvents btnCopyBody As System.Windows.Forms.Button
    Friend WithEvents btnCopyRegular As System.Windows.Forms.Button
    Friend WithEvents txtRegular As System.Windows.Forms.TextBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblCurrentVersion As System.Windows.Forms.Label
    Friend WithEvents btnRefreshChanges As System.Windows.Forms.Button
    Friend WithEvents picTitle As System.Windows.Forms.PictureBox
    Friend WithEvents txtHodaaot As System.Windows.Forms.TextBox
    Friend WithEvents lblHodaaot As System.Windows.Forms.Label
    Friend WithEvents tlpPirsomot As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblAdTitle As System.Windows.Forms.Label
    Friend WithEvents lblAdClickHere As System.Windows.Forms.LinkLabel
    Friend WithEvents picAd As System.Windows.Forms.PictureBox
    Friend WithEvents tmrNow As System.Windows.Forms.Timer
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Private WithEvents lnlContact As System.Windows.Forms.LinkLabel
    Friend WithEvents lstAdsInSoftware As System.Windows.Forms.ListBox
    Friend WithEvents chkPersonalContent As CheckBox
    Friend WithEvents txtPersonalContent As TextBox
    Friend WithEvents btnPersonalContent As Button
End Class
