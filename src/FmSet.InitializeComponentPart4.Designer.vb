Partial Class FmSet
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmSet))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab8 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab9 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        EnCCAddress.Location = New System.Drawing.Point(457, 164)
        EnCCAddress.MaxLength = 0
        EnCCAddress.Name = "EnCCAddress"
        EnCCAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnCCAddress.Size = New System.Drawing.Size(250, 20)
        EnCCAddress.TabIndex = 7
        LCC.Cursor = System.Windows.Forms.Cursors.Default
        LCC.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LCC.ForeColor = System.Drawing.Color.Black
        LCC.Location = New System.Drawing.Point(448, 130)
        LCC.Name = "LCC"
        LCC.RightToLeft = System.Windows.Forms.RightToLeft.No
        LCC.Size = New System.Drawing.Size(207, 31)
        LCC.TabIndex = 6
        LCC.Text = "Always CC the Exercise Program to this Address (Optional):"
        LCC.TextAlign = System.Drawing.ContentAlignment.TopRight
        GServer.Controls.Add(Me.CBAuth)
        GServer.Controls.Add(Me.EnPassword)
        GServer.Controls.Add(Me.EnUser)
        GServer.Controls.Add(Me.EnServer)
        GServer.Controls.Add(Me.LPassword)
        GServer.Controls.Add(Me.LUser)
        GServer.Controls.Add(Me.LServer)
        GServer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GServer.ForeColor = System.Drawing.Color.Black
        GServer.Location = New System.Drawing.Point(38, 130)
        GServer.Name = "GServer"
        GServer.RightToLeft = System.Windows.Forms.RightToLeft.No
        GServer.Size = New System.Drawing.Size(404, 94)
        GServer.TabIndex = 5
        GServer.TabStop = False
        GServer.Text = "Mail Server Settings:"

        CBAuth.Cursor = System.Windows.Forms.Cursors.Default
        CBAuth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CBAuth.ForeColor = System.Drawing.Color.Black
        CBAuth.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBAuth.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        CBAuth.Location = New System.Drawing.Point(31, 36)
        CBAuth.Name = "CBAuth"
        CBAuth.RightToLeft = System.Windows.Forms.RightToLeft.No
        CBAuth.Size = New System.Drawing.Size(204, 25)
        CBAuth.TabIndex = 531
        CBAuth.Text = "Server Requires Password"
        EnPassword.AcceptsReturn = True
        EnPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        EnPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        EnPassword.Enabled = False
        EnPassword.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        EnPassword.ForeColor = System.Drawing.SystemColors.WindowText
        EnPassword.Location = New System.Drawing.Point(289, 63)
        EnPassword.MaxLength = 0
        EnPassword.Name = "EnPassword"
        EnPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        EnPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnPassword.Size = New System.Drawing.Size(112, 20)
        EnPassword.TabIndex = 6
        EnUser.AcceptsReturn = True
        EnUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        EnUser.Cursor = System.Windows.Forms.Cursors.IBeam
        EnUser.Enabled = False
        EnUser.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        EnUser.ForeColor = System.Drawing.SystemColors.WindowText
        EnUser.Location = New System.Drawing.Point(97, 63)
        EnUser.MaxLength = 0
        EnUser.Name = "EnUser"
        EnUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnUser.Size = New System.Drawing.Size(112, 20)
        EnUser.TabIndex = 4
        EnServer.AcceptsReturn = True
        EnServer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        EnServer.Cursor = System.Windows.Forms.Cursors.IBeam
        EnServer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        EnServer.ForeColor = System.Drawing.SystemColors.WindowText
        EnServer.Location = New System.Drawing.Point(114, 14)
        EnServer.MaxLength = 0
        EnServer.Name = "EnServer"
        EnServer.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnServer.Size = New System.Drawing.Size(280, 20)
        EnServer.TabIndex = 1
        LPassword.Cursor = System.Windows.Forms.Cursors.Default
        LPassword.Enabled = False
        LPassword.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LPassword.ForeColor = System.Drawing.Color.Black
        LPassword.Location = New System.Drawing.Point(211, 66)
        LPassword.Name = "LPassword"
        LPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        LPassword.Size = New System.Drawing.Size(77, 14)
        LPassword.TabIndex = 5
        LPassword.Text = "Password:"
        LPassword.TextAlign = System.Drawing.ContentAlignment.TopRight
        LUser.Cursor = System.Windows.Forms.Cursors.Default
        LUser.Enabled = False
        LUser.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LUser.ForeColor = System.Drawing.Color.Black
        LUser.Location = New System.Drawing.Point(10, 65)
        LUser.Name = "LUser"
        LUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        LUser.Size = New System.Drawing.Size(86, 14)
        LUser.TabIndex = 3
        LUser.Text = "User Name:"
        LUser.TextAlign = System.Drawing.ContentAlignment.TopRight
        LServer.Cursor = System.Windows.Forms.Cursors.Default
        LServer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LServer.ForeColor = System.Drawing.Color.Black
        LServer.Location = New System.Drawing.Point(10, 16)
        LServer.Name = "LServer"
        LServer.RightToLeft = System.Windows.Forms.RightToLeft.No
        LServer.Size = New System.Drawing.Size(98, 17)
        LServer.TabIndex = 0
        LServer.Text = "EMail Server:"
        LServer.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label8.Cursor = System.Windows.Forms.Cursors.Default
        Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label8.ForeColor = System.Drawing.Color.Black
        Label8.Location = New System.Drawing.Point(35, 60)
        Label8.Name = "Label8"
        Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label8.Size = New System.Drawing.Size(705, 73)
        Label8.TabIndex = 4
        Label8.Text = resources.GetString("Label8.Text")
        'RBServer
        RBServer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RBServer.Location = New System.Drawing.Point(19, 43)
        RBServer.Name = "RBServer"
        RBServer.Size = New System.Drawing.Size(176, 18)
        RBServer.TabIndex = 3
        RBServer.Text = "Specify SMTP Server"
        'Label37
        Label37.Cursor = System.Windows.Forms.Cursors.Default
        Label37.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label37.ForeColor = System.Drawing.Color.Black
        Label37.Location = New System.Drawing.Point(35, 30)
        Label37.Name = "Label37"
        Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label37.Size = New System.Drawing.Size(685, 16)
        Label37.TabIndex = 2
        Label37.Text = "Please note that many email services will see your emails as SPAM and block them i" & _
    "f you choose this option."
        'RBNoServer
        RBNoServer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RBNoServer.Location = New System.Drawing.Point(19, 16)
        RBNoServer.Name = "RBNoServer"
        RBNoServer.Size = New System.Drawing.Size(176, 16)
        RBNoServer.TabIndex = 1
        RBNoServer.Text = "Do Not Use a SMTP Server"
        'Label38
        Label38.Cursor = System.Windows.Forms.Cursors.Default
        Label38.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label38.ForeColor = System.Drawing.Color.Red
        Label38.Location = New System.Drawing.Point(33, 5)
        Label38.Name = "Label38"
        Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label38.Size = New System.Drawing.Size(900, 28)
        Label38.TabIndex = 12
        Label38.Text = "NOTE: If your facility settings do not support emailing from within the software " & _
    "then you may use the Save to PDF button on the final print screen and manually a" & _
    "ttach the PDF to emails."
        'TPMaster
        TPMaster.Controls.Add(Me.PBConvertEx)
        TPMaster.Controls.Add(Me.PBConvert)
        TPMaster.Controls.Add(Me.PBVideo)
        TPMaster.Controls.Add(Me.CBVideo)
        TPMaster.Controls.Add(Me.PBLeftRight)
        TPMaster.Controls.Add(Me.CBReview)
        TPMaster.Controls.Add(Me.CBTranslate)
        TPMaster.Controls.Add(Me.PBTimeStamp)
        TPMaster.Controls.Add(Me.PBPicture)
        TPMaster.Controls.Add(Me.EnHelpPath)
        TPMaster.Controls.Add(Me.EnDBM)
        TPMaster.Controls.Add(Me.EnPicPath)
        TPMaster.Controls.Add(Me.CBMaster)
        TPMaster.Controls.Add(Me.CBNoNames)
        TPMaster.Controls.Add(Me.Label6)
        TPMaster.Controls.Add(Me.Label3)
        TPMaster.Controls.Add(Me.Label2)
        TPMaster.Controls.Add(Me.EnOffice)
        TPMaster.Controls.Add(Me.LOffice)
        TPMaster.Location = New System.Drawing.Point(-10000, -10000)
        TPMaster.Name = "TPMaster"
        TPMaster.Size = New System.Drawing.Size(1007, 288)
        'PBConvertEx
        PBConvertEx.BackColor = System.Drawing.SystemColors.Control
        PBConvertEx.Cursor = System.Windows.Forms.Cursors.Default
        PBConvertEx.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PBConvertEx.ForeColor = System.Drawing.SystemColors.ControlText
        PBConvertEx.Location = New System.Drawing.Point(780, 233)
        PBConvertEx.Name = "PBConvertEx"
        PBConvertEx.RightToLeft = System.Windows.Forms.RightToLeft.No
        PBConvertEx.Size = New System.Drawing.Size(110, 33)
        PBConvertEx.TabIndex = 35
        PBConvertEx.Text = "Do Not Push -EX"
        PBConvertEx.UseVisualStyleBackColor = False
        'PBConvert
        PBConvert.BackColor = System.Drawing.SystemColors.Control
        PBConvert.Cursor = System.Windows.Forms.Cursors.Default
        PBConvert.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PBConvert.ForeColor = System.Drawing.SystemColors.ControlText
        PBConvert.Location = New System.Drawing.Point(664, 233)
        PBConvert.Name = "PBConvert"
        PBConvert.RightToLeft = System.Windows.Forms.RightToLeft.No
        PBConvert.Size = New System.Drawing.Size(110, 33)
        PBConvert.TabIndex = 34
        PBConvert.Text = "Do Not Push -EC"
        PBConvert.UseVisualStyleBackColor = False
        'PBVideo
        PBVideo.BackColor = System.Drawing.SystemColors.Control
        PBVideo.Cursor = System.Windows.Forms.Cursors.Default
        PBVideo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PBVideo.ForeColor = System.Drawing.SystemColors.ControlText
        PBVideo.Location = New System.Drawing.Point(103, 129)
        PBVideo.Name = "PBVideo"
        PBVideo.RightToLeft = System.Windows.Forms.RightToLeft.No
        PBVideo.Size = New System.Drawing.Size(69, 33)
        PBVideo.TabIndex = 33
        PBVideo.Text = "Video"
        PBVideo.UseVisualStyleBackColor = False
        'CBVideo
        CBVideo.Cursor = System.Windows.Forms.Cursors.Default
        CBVideo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CBVideo.ForeColor = System.Drawing.Color.Black
        CBVideo.Location = New System.Drawing.Point(51, 103)
        CBVideo.Name = "CBVideo"
        CBVideo.RightToLeft = System.Windows.Forms.RightToLeft.No
        CBVideo.Size = New System.Drawing.Size(138, 20)
        CBVideo.TabIndex = 32
        CBVideo.Text = "Video Search"
        CBVideo.UseVisualStyleBackColor = False
        'PBLeftRight
        PBLeftRight.BackColor = System.Drawing.SystemColors.Control
        PBLeftRight.Cursor = System.Windows.Forms.Cursors.Default
        PBLeftRight.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PBLeftRight.ForeColor = System.Drawing.SystemColors.ControlText
        PBLeftRight.Location = New System.Drawing.Point(503, 213)
        PBLeftRight.Name = "PBLeftRight"
        PBLeftRight.RightToLeft = System.Windows.Forms.RightToLeft.No
        PBLeftRight.Size = New System.Drawing.Size(69, 33)
        PBLeftRight.TabIndex = 31
        PBLeftRight.Text = "Pictures Left Right"
        PBLeftRight.UseVisualStyleBackColor = False
        'CBReview
        CBReview.Cursor = System.Windows.Forms.Cursors.Default
        CBReview.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CBReview.ForeColor = System.Drawing.Color.Black
        CBReview.Location = New System.Drawing.Point(51, 77)
        CBReview.Name = "CBReview"
        CBReview.RightToLeft = System.Windows.Forms.RightToLeft.No
        CBReview.Size = New System.Drawing.Size(138, 20)
        CBReview.TabIndex = 20
        CBReview.Text = "Review Exercises"
        CBReview.UseVisualStyleBackColor = False
        'CBTranslate
        CBTranslate.Cursor = System.Windows.Forms.Cursors.Default
        CBTranslate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CBTranslate.ForeColor = System.Drawing.Color.Black
        CBTranslate.Location = New System.Drawing.Point(51, 52)
        CBTranslate.Name = "CBTranslate"
        CBTranslate.RightToLeft = System.Windows.Forms.RightToLeft.No
        CBTranslate.Size = New System.Drawing.Size(97, 20)
        CBTranslate.TabIndex = 19
        CBTranslate.Text = "Translate"
        CBTranslate.UseVisualStyleBackColor = False
        'PBTimeStamp
        PBTimeStamp.BackColor = System.Drawing.SystemColors.Control
        PBTimeStamp.Cursor = System.Windows.Forms.Cursors.Default
        PBTimeStamp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PBTimeStamp.ForeColor = System.Drawing.SystemColors.ControlText
        PBTimeStamp.Location = New System.Drawing.Point(422, 213)
        PBTimeStamp.Name = "PBTimeStamp"
        PBTimeStamp.RightToLeft = System.Windows.Forms.RightToLeft.No
        PBTimeStamp.Size = New System.Drawing.Size(69, 33)
        PBTimeStamp.TabIndex = 30
        PBTimeStamp.Text = "Stamp Exercises"
        PBTimeStamp.UseVisualStyleBackColor = False
        'PBPicture
        PBPicture.BackColor = System.Drawing.SystemColors.Control
        PBPicture.Cursor = System.Windows.Forms.Cursors.Default
        PBPicture.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PBPicture.ForeColor = System.Drawing.SystemColors.ControlText
        PBPicture.Location = New System.Drawing.Point(342, 213)
        PBPicture.Name = "PBPicture"
        PBPicture.RightToLeft = System.Windows.Forms.RightToLeft.No
        PBPicture.Size = New System.Drawing.Size(69, 33)
        PBPicture.TabIndex = 29
        PBPicture.Text = "Rebuild Pictures"
        PBPicture.UseVisualStyleBackColor = False
        'EnHelpPath
        EnHelpPath.AcceptsReturn = True
        EnHelpPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        EnHelpPath.Cursor = System.Windows.Forms.Cursors.IBeam
        EnHelpPath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        EnHelpPath.ForeColor = System.Drawing.SystemColors.WindowText
        EnHelpPath.Location = New System.Drawing.Point(309, 170)
        EnHelpPath.MaxLength = 200
        EnHelpPath.Name = "EnHelpPath"
        EnHelpPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnHelpPath.Size = New System.Drawing.Size(329, 22)
        EnHelpPath.TabIndex = 28
        'EnDBM
        EnDBM.AcceptsReturn = True
        EnDBM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        EnDBM.Cursor = System.Windows.Forms.Cursors.IBeam
        EnDBM.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        EnDBM.ForeColor = System.Drawing.SystemColors.WindowText
        EnDBM.Location = New System.Drawing.Point(309, 141)
        EnDBM.MaxLength = 200
        EnDBM.Name = "EnDBM"
        EnDBM.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnDBM.Size = New System.Drawing.Size(329, 22)
        EnDBM.TabIndex = 26
        'EnPicPath
        EnPicPath.AcceptsReturn = True
        EnPicPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        EnPicPath.Cursor = System.Windows.Forms.Cursors.IBeam
        EnPicPath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        EnPicPath.ForeColor = System.Drawing.SystemColors.WindowText
        EnPicPath.Location = New System.Drawing.Point(309, 111)
        EnPicPath.MaxLength = 200
        EnPicPath.Name = "EnPicPath"
        EnPicPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnPicPath.Size = New System.Drawing.Size(329, 22)
        EnPicPath.TabIndex = 24
        'CBMaster
        CBMaster.Cursor = System.Windows.Forms.Cursors.Default
        CBMaster.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CBMaster.ForeColor = System.Drawing.Color.Black
        CBMaster.Location = New System.Drawing.Point(51, 9)
        CBMaster.Name = "CBMaster"
        CBMaster.RightToLeft = System.Windows.Forms.RightToLeft.No
        CBMaster.Size = New System.Drawing.Size(177, 20)
        CBMaster.TabIndex = 17
        CBMaster.Text = "Master Exercise Entry"
        CBMaster.UseVisualStyleBackColor = False
        'CBNoNames
        CBNoNames.Cursor = System.Windows.Forms.Cursors.Default
        CBNoNames.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CBNoNames.ForeColor = System.Drawing.Color.Black
        CBNoNames.Location = New System.Drawing.Point(51, 31)
        CBNoNames.Name = "CBNoNames"
        CBNoNames.RightToLeft = System.Windows.Forms.RightToLeft.No
        CBNoNames.Size = New System.Drawing.Size(257, 20)
        CBNoNames.TabIndex = 18
        CBNoNames.Text = "Show Exercises without pictures"
        CBNoNames.UseVisualStyleBackColor = False
        'Label6
        Label6.Cursor = System.Windows.Forms.Cursors.Default
        Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label6.ForeColor = System.Drawing.Color.Black
        Label6.Location = New System.Drawing.Point(231, 173)
        Label6.Name = "Label6"
        Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label6.Size = New System.Drawing.Size(73, 19)
        Label6.TabIndex = 27
        Label6.Text = "Help Path:"
        'Label3
        Label3.Cursor = System.Windows.Forms.Cursors.Default
        Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label3.ForeColor = System.Drawing.Color.Black
        Label3.Location = New System.Drawing.Point(195, 143)
        Label3.Name = "Label3"
        Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label3.Size = New System.Drawing.Size(109, 19)
        Label3.TabIndex = 25
        Label3.Text = "Database Path:"
        'Label2
        Label2.Cursor = System.Windows.Forms.Cursors.Default
        Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label2.ForeColor = System.Drawing.Color.Black
        Label2.Location = New System.Drawing.Point(213, 113)
        Label2.Name = "Label2"
        Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label2.Size = New System.Drawing.Size(91, 19)
        Label2.TabIndex = 23
        Label2.Text = "Picture Path:"
        'EnOffice
        EnOffice.AcceptsReturn = True
        EnOffice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        EnOffice.Cursor = System.Windows.Forms.Cursors.IBeam
        EnOffice.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        EnOffice.ForeColor = System.Drawing.SystemColors.WindowText
        EnOffice.Location = New System.Drawing.Point(589, 9)
        EnOffice.MaxLength = 0
        EnOffice.Name = "EnOffice"
        EnOffice.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnOffice.Size = New System.Drawing.Size(115, 22)
        EnOffice.TabIndex = 22
        ToolTip1.SetToolTip(EnOffice, "The unique code identifying this office")
        'LOffice
        LOffice.Cursor = System.Windows.Forms.Cursors.Default
        LOffice.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LOffice.ForeColor = System.Drawing.Color.Black
        LOffice.Location = New System.Drawing.Point(493, 11)
        LOffice.Name = "LOffice"
        LOffice.RightToLeft = System.Windows.Forms.RightToLeft.No
        LOffice.Size = New System.Drawing.Size(92, 17)
        LOffice.TabIndex = 21
        LOffice.Text = "Office Code:"
        LOffice.TextAlign = System.Drawing.ContentAlignment.TopRight
        'PBOK
        PBOK.AccessibleDescription = "Ok"
        PBOK.Cursor = System.Windows.Forms.Cursors.Default
        PBOK.FlatAppearance.BorderSize = 0
        PBOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        PBOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PBOK.ForeColor = System.Drawing.SystemColors.ControlText
        PBOK.Image = Global.Zentemex.My.Resources.Resources._68x29Ok
        PBOK.Location = New System.Drawing.Point(388, 339)
        PBOK.Name = "PBOK"
        PBOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        PBOK.Size = New System.Drawing.Size(70, 31)
        PBOK.TabIndex = 10
        PBOK.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        PBOK.UseVisualStyleBackColor = False
        'PBCancel
        PBCancel.AccessibleDescription = "Cancel"
        PBCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        PBCancel.Cursor = System.Windows.Forms.Cursors.Default
        PBCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        PBCancel.FlatAppearance.BorderSize = 0
        PBCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        PBCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PBCancel.ForeColor = System.Drawing.SystemColors.ControlText
        PBCancel.Image = Global.Zentemex.My.Resources.Resources._82x29Cancel
        PBCancel.Location = New System.Drawing.Point(464, 339)
        PBCancel.Name = "PBCancel"
        PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        PBCancel.Size = New System.Drawing.Size(84, 31)
        PBCancel.TabIndex = 11
        PBCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        PBCancel.UseVisualStyleBackColor = False
        'PBHelp
        PBHelp.AccessibleDescription = "Help"
        PBHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        PBHelp.Cursor = System.Windows.Forms.Cursors.Default
        PBHelp.FlatAppearance.BorderSize = 0
        PBHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        PBHelp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PBHelp.ForeColor = System.Drawing.SystemColors.ControlText
        PBHelp.Image = Global.Zentemex.My.Resources.Resources._67x29Help
        PBHelp.Location = New System.Drawing.Point(554, 339)
        PBHelp.Name = "PBHelp"
        PBHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        PBHelp.Size = New System.Drawing.Size(69, 31)
        PBHelp.TabIndex = 12
        PBHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        PBHelp.UseVisualStyleBackColor = False
        'Appearance1
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(70, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance1.ForeColor = System.Drawing.Color.White
        TBMain.ActiveTabAppearance = Appearance1
        'Appearance2
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(171, Byte), Integer))
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.ForeColor = System.Drawing.Color.White
        TBMain.Appearance = Appearance2
        'Appearance5
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        TBMain.ClientAreaAppearance = Appearance5
        TBMain.Controls.Add(Me.UltraTabSharedControlsPage1)
        TBMain.Controls.Add(Me.UltraTabPageControl1)
        TBMain.Controls.Add(Me.UltraTabPageControl2)
        TBMain.Controls.Add(Me.UltraTabPageControl3)
        TBMain.Controls.Add(Me.UltraTabPageControl4)
        TBMain.Controls.Add(Me.UltraTabPageControl5)
        TBMain.Controls.Add(Me.UltraTabPageControl6)
        TBMain.Controls.Add(Me.UltraTabPageControl7)
        TBMain.Controls.Add(Me.UltraTabPageControl8)
        TBMain.Controls.Add(Me.TPMaster)
        TBMain.Location = New System.Drawing.Point(2, 1)
        TBMain.Name = "TBMain"
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        TBMain.SelectedTabAppearance = Appearance6
        TBMain.SharedControlsPage = Me.UltraTabSharedControlsPage1
        TBMain.Size = New System.Drawing.Size(1011, 324)
        Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        TBMain.TabHeaderAreaAppearance = Appearance7
        TBMain.TabIndex = 13
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "General"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "Reports"
        UltraTab3.TabPage = Me.UltraTabPageControl3
        UltraTab3.Text = "Report Margins"
        UltraTab4.TabPage = Me.UltraTabPageControl4
        UltraTab4.Text = "External Documentation"
        UltraTab5.TabPage = Me.UltraTabPageControl5
        UltraTab5.Text = "Exercise Pyramid Settings"
        UltraTab6.TabPage = Me.UltraTabPageControl6
        UltraTab6.Text = "Facility Info"
        UltraTab7.TabPage = Me.UltraTabPageControl7
        UltraTab7.Text = "Security"
        UltraTab8.TabPage = Me.UltraTabPageControl8
        UltraTab8.Text = "Internet Settings"
        UltraTab9.TabPage = Me.TPMaster
        UltraTab9.Text = "Master"
        UltraTab9.Visible = False
        TBMain.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4, UltraTab5, UltraTab6, UltraTab7, UltraTab8, UltraTab9})
        TBMain.TabSize = New System.Drawing.Size(0, 30)
        TBMain.UseAppStyling = False
        TBMain.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        'UltraTabSharedControlsPage1
        UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        UltraTabSharedControlsPage1.Size = New System.Drawing.Size(1007, 288)
        'FmSet
        AcceptButton = Me.PBOK
        AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        CancelButton = Me.PBCancel
        ClientSize = New System.Drawing.Size(1010, 382)
        Me.Controls.Add(Me.TBMain)
        Me.Controls.Add(Me.PBHelp)
        Me.Controls.Add(Me.PBCancel)
        Me.Controls.Add(Me.PBOK)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        KeyPreview = True
        Location = New System.Drawing.Point(366, 199)
        MaximizeBox = False
        MinimizeBox = False
        Name = "FmSet"
        ShowInTaskbar = False
        StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Text = "Program Settings"
        UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl1.PerformLayout()
        CType(CBRefresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBAutocomplete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBBubble, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBCheckUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBActual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBMetric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBSmartSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBHideToolbar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBEmail, System.ComponentModel.ISupportInitialize).EndInit()
        GNetwork.ResumeLayout(False)
        GSearch.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.RBListType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.RBNameType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.RBSearchType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.CBRest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBPrintDialog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBTimeComment, System.ComponentModel.ISupportInitialize).EndInit()
        GReports.ResumeLayout(False)
        CType(Me.CBCover, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBWorkoutBlank, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBWorkout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBChartPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBSite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBWorkoutBPM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBDateGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RBColor2, System.ComponentModel.ISupportInitialize).EndInit()
        GOptions.ResumeLayout(False)
        CType(Me.CBNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBCommon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBNoSignature, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBDates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBBlanks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBTitles, System.ComponentModel.ISupportInitialize).EndInit()
        GPictures.ResumeLayout(False)
        CType(Me.RBDirection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.RBColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.RBLineDrawing, System.ComponentModel.ISupportInitialize).EndInit()
        UltraTabPageControl3.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        UltraTabPageControl4.ResumeLayout(False)
        Me.UltraTabPageControl4.PerformLayout()
        CType(Me.CBCerner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBHL7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBSavePDF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBClipboard, System.ComponentModel.ISupportInitialize).EndInit()
        UltraTabPageControl5.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.RBWeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.RBReps, System.ComponentModel.ISupportInitialize).EndInit()
        UltraTabPageControl6.ResumeLayout(False)
        Me.UltraTabPageControl6.PerformLayout()
        UltraTabPageControl7.ResumeLayout(False)
        CType(Me.CBForce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBPassword, System.ComponentModel.ISupportInitialize).EndInit()
        GUsers.ResumeLayout(False)
        UltraTabPageControl8.ResumeLayout(False)
        GEmail.ResumeLayout(False)
        GEmail.PerformLayout()
        CType(Me.CBSend, System.ComponentModel.ISupportInitialize).EndInit()
        GServer.ResumeLayout(False)
        GServer.PerformLayout()
        CType(Me.CBAuth, System.ComponentModel.ISupportInitialize).EndInit()
        TPMaster.ResumeLayout(False)
        Me.TPMaster.PerformLayout()
        CType(Me.TBMain, System.ComponentModel.ISupportInitialize).EndInit()
        TBMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
