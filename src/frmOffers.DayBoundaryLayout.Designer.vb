Partial Class frmOffers
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        LabelDCS27.Size = New System.Drawing.Size(69, 25)
        LabelDCS27.TabIndex = 2
        LabelDCS27.Text = "Week 3"
        LabelDCS28.AutoSize = True
        LabelDCS28.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        LabelDCS28.DisableRightButtonSwap = False
        LabelDCS28.Dock = System.Windows.Forms.DockStyle.Fill
        LabelDCS28.Location = New System.Drawing.Point(6, 115)
        LabelDCS28.Name = "LabelDCS28"
        LabelDCS28.SecondaryText = Nothing
        LabelDCS28.Size = New System.Drawing.Size(69, 25)
        LabelDCS28.TabIndex = 3
        LabelDCS28.Text = "Week 4"
        LabelDCS29.AutoSize = True
        LabelDCS29.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        LabelDCS29.DisableRightButtonSwap = False
        LabelDCS29.Dock = System.Windows.Forms.DockStyle.Fill
        LabelDCS29.Location = New System.Drawing.Point(6, 143)
        LabelDCS29.Name = "LabelDCS29"
        LabelDCS29.SecondaryText = Nothing
        LabelDCS29.Size = New System.Drawing.Size(69, 30)
        LabelDCS29.TabIndex = 4
        LabelDCS29.Text = "Week 5"
        LabelDCS30.AutoSize = True
        LabelDCS30.BackColor = System.Drawing.Color.Red
        LabelDCS30.DisableRightButtonSwap = False
        LabelDCS30.Dock = System.Windows.Forms.DockStyle.Fill
        LabelDCS30.Location = New System.Drawing.Point(84, 3)
        LabelDCS30.Name = "LabelDCS30"
        LabelDCS30.SecondaryText = Nothing
        LabelDCS30.Size = New System.Drawing.Size(56, 25)
        LabelDCS30.TabIndex = 5
        LabelDCS30.Text = "Sunday"
        LabelDCS31.AutoSize = True
        LabelDCS31.BackColor = System.Drawing.Color.Aquamarine
        LabelDCS31.DisableRightButtonSwap = False
        LabelDCS31.Dock = System.Windows.Forms.DockStyle.Fill
        LabelDCS31.Location = New System.Drawing.Point(149, 3)
        LabelDCS31.Name = "LabelDCS31"
        LabelDCS31.SecondaryText = Nothing
        LabelDCS31.Size = New System.Drawing.Size(64, 25)
        LabelDCS31.TabIndex = 6
        LabelDCS31.Text = "Monday"
        LabelDCS32.AutoSize = True
        LabelDCS32.BackColor = System.Drawing.Color.MediumPurple
        LabelDCS32.DisableRightButtonSwap = False
        LabelDCS32.Dock = System.Windows.Forms.DockStyle.Fill
        LabelDCS32.Location = New System.Drawing.Point(222, 3)
        LabelDCS32.Name = "LabelDCS32"
        LabelDCS32.SecondaryText = Nothing
        LabelDCS32.Size = New System.Drawing.Size(64, 25)
        LabelDCS32.TabIndex = 7
        LabelDCS32.Text = "Tuesday"
        LabelDCS33.AutoSize = True
        LabelDCS33.BackColor = System.Drawing.Color.GreenYellow
        LabelDCS33.DisableRightButtonSwap = False
        LabelDCS33.Dock = System.Windows.Forms.DockStyle.Fill
        LabelDCS33.Location = New System.Drawing.Point(295, 3)
        LabelDCS33.Name = "LabelDCS33"
        LabelDCS33.SecondaryText = Nothing
        LabelDCS33.Size = New System.Drawing.Size(76, 25)
        LabelDCS33.TabIndex = 8
        LabelDCS33.Text = "Wednesday"
        LabelDCS34.AutoSize = True
        LabelDCS34.BackColor = System.Drawing.Color.Magenta
        LabelDCS34.DisableRightButtonSwap = False
        LabelDCS34.Dock = System.Windows.Forms.DockStyle.Fill
        LabelDCS34.Location = New System.Drawing.Point(380, 3)
        LabelDCS34.Name = "LabelDCS34"
        LabelDCS34.SecondaryText = Nothing
        LabelDCS34.Size = New System.Drawing.Size(71, 25)
        LabelDCS34.TabIndex = 9
        LabelDCS34.Text = "Thursday"
        LabelDCS35.AutoSize = True
        LabelDCS35.BackColor = System.Drawing.Color.DeepSkyBlue
        LabelDCS35.DisableRightButtonSwap = False
        LabelDCS35.Dock = System.Windows.Forms.DockStyle.Fill
        LabelDCS35.Location = New System.Drawing.Point(460, 3)
        LabelDCS35.Name = "LabelDCS35"
        LabelDCS35.SecondaryText = Nothing
        LabelDCS35.Size = New System.Drawing.Size(47, 25)
        LabelDCS35.TabIndex = 10
        LabelDCS35.Text = "Friday"
        '
        'chkWeek1Sunday
        '
        chkWeek1Sunday.AutoSize = True
        chkWeek1Sunday.BackColor = System.Drawing.Color.Red
        chkWeek1Sunday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek1Sunday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek1Sunday.Location = New System.Drawing.Point(84, 34)
        chkWeek1Sunday.Name = "chkWeek1Sunday"
        chkWeek1Sunday.Size = New System.Drawing.Size(56, 19)
        chkWeek1Sunday.TabIndex = 13
        chkWeek1Sunday.UseVisualStyleBackColor = False
        '
        'chkWeek1Monday
        '
        chkWeek1Monday.AutoSize = True
        chkWeek1Monday.BackColor = System.Drawing.Color.Aquamarine
        chkWeek1Monday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek1Monday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek1Monday.Location = New System.Drawing.Point(149, 34)
        chkWeek1Monday.Name = "chkWeek1Monday"
        chkWeek1Monday.Size = New System.Drawing.Size(64, 19)
        chkWeek1Monday.TabIndex = 14
        chkWeek1Monday.UseVisualStyleBackColor = False
        '
        'chkWeek2Sunday
        '
        chkWeek2Sunday.AutoSize = True
        chkWeek2Sunday.BackColor = System.Drawing.Color.Red
        chkWeek2Sunday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek2Sunday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek2Sunday.Location = New System.Drawing.Point(84, 62)
        chkWeek2Sunday.Name = "chkWeek2Sunday"
        chkWeek2Sunday.Size = New System.Drawing.Size(56, 19)
        chkWeek2Sunday.TabIndex = 15
        chkWeek2Sunday.UseVisualStyleBackColor = False
        '
        'chkWeek3Sunday
        '
        chkWeek3Sunday.AutoSize = True
        chkWeek3Sunday.BackColor = System.Drawing.Color.Red
        chkWeek3Sunday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek3Sunday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek3Sunday.Location = New System.Drawing.Point(84, 90)
        chkWeek3Sunday.Name = "chkWeek3Sunday"
        chkWeek3Sunday.Size = New System.Drawing.Size(56, 19)
        chkWeek3Sunday.TabIndex = 16
        chkWeek3Sunday.UseVisualStyleBackColor = False
        '
        'chkWeek4Sunday
        '
        chkWeek4Sunday.AutoSize = True
        chkWeek4Sunday.BackColor = System.Drawing.Color.Red
        chkWeek4Sunday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek4Sunday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek4Sunday.Location = New System.Drawing.Point(84, 118)
        chkWeek4Sunday.Name = "chkWeek4Sunday"
        chkWeek4Sunday.Size = New System.Drawing.Size(56, 19)
        chkWeek4Sunday.TabIndex = 17
        chkWeek4Sunday.UseVisualStyleBackColor = False
        '
        'chkWeek5Sunday
        '
        chkWeek5Sunday.AutoSize = True
        chkWeek5Sunday.BackColor = System.Drawing.Color.Red
        chkWeek5Sunday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek5Sunday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek5Sunday.Location = New System.Drawing.Point(84, 146)
        chkWeek5Sunday.Name = "chkWeek5Sunday"
        chkWeek5Sunday.Size = New System.Drawing.Size(56, 24)
        chkWeek5Sunday.TabIndex = 18
        chkWeek5Sunday.UseVisualStyleBackColor = False
        '
        'chkWeek2Monday
        '
        chkWeek2Monday.AutoSize = True
        chkWeek2Monday.BackColor = System.Drawing.Color.Aquamarine
        chkWeek2Monday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek2Monday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek2Monday.Location = New System.Drawing.Point(149, 62)
        chkWeek2Monday.Name = "chkWeek2Monday"
        chkWeek2Monday.Size = New System.Drawing.Size(64, 19)
        chkWeek2Monday.TabIndex = 19
        chkWeek2Monday.UseVisualStyleBackColor = False
        '
        'chkWeek3Monday
        '
        chkWeek3Monday.AutoSize = True
        chkWeek3Monday.BackColor = System.Drawing.Color.Aquamarine
        chkWeek3Monday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek3Monday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek3Monday.Location = New System.Drawing.Point(149, 90)
        chkWeek3Monday.Name = "chkWeek3Monday"
        chkWeek3Monday.Size = New System.Drawing.Size(64, 19)
        chkWeek3Monday.TabIndex = 20
        chkWeek3Monday.UseVisualStyleBackColor = False
        '
        'chkWeek4Monday
        '
        chkWeek4Monday.AutoSize = True
        chkWeek4Monday.BackColor = System.Drawing.Color.Aquamarine
        chkWeek4Monday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek4Monday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek4Monday.Location = New System.Drawing.Point(149, 118)
        chkWeek4Monday.Name = "chkWeek4Monday"
        chkWeek4Monday.Size = New System.Drawing.Size(64, 19)
        chkWeek4Monday.TabIndex = 21
        chkWeek4Monday.UseVisualStyleBackColor = False
        '
        'chkWeek5Monday
        '
        chkWeek5Monday.AutoSize = True
        chkWeek5Monday.BackColor = System.Drawing.Color.Aquamarine
        chkWeek5Monday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek5Monday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek5Monday.Location = New System.Drawing.Point(149, 146)
        chkWeek5Monday.Name = "chkWeek5Monday"
        chkWeek5Monday.Size = New System.Drawing.Size(64, 24)
        chkWeek5Monday.TabIndex = 21
        chkWeek5Monday.UseVisualStyleBackColor = False
        '
        'chkWeek1Tuesday
        '
        chkWeek1Tuesday.AutoSize = True
        chkWeek1Tuesday.BackColor = System.Drawing.Color.MediumPurple
        chkWeek1Tuesday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek1Tuesday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek1Tuesday.Location = New System.Drawing.Point(222, 34)
        chkWeek1Tuesday.Name = "chkWeek1Tuesday"
        chkWeek1Tuesday.Size = New System.Drawing.Size(64, 19)
        chkWeek1Tuesday.TabIndex = 22
        chkWeek1Tuesday.UseVisualStyleBackColor = False
        '
        'chkWeek2Tuesday
        '
        chkWeek2Tuesday.AutoSize = True
        chkWeek2Tuesday.BackColor = System.Drawing.Color.MediumPurple
        chkWeek2Tuesday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek2Tuesday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek2Tuesday.Location = New System.Drawing.Point(222, 62)
        chkWeek2Tuesday.Name = "chkWeek2Tuesday"
        chkWeek2Tuesday.Size = New System.Drawing.Size(64, 19)
        chkWeek2Tuesday.TabIndex = 23
        chkWeek2Tuesday.UseVisualStyleBackColor = False
        '
        'chkWeek3Tuesday
        '
        chkWeek3Tuesday.AutoSize = True
        chkWeek3Tuesday.BackColor = System.Drawing.Color.MediumPurple
        chkWeek3Tuesday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek3Tuesday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek3Tuesday.Location = New System.Drawing.Point(222, 90)
        chkWeek3Tuesday.Name = "chkWeek3Tuesday"
        chkWeek3Tuesday.Size = New System.Drawing.Size(64, 19)
        chkWeek3Tuesday.TabIndex = 24
        chkWeek3Tuesday.UseVisualStyleBackColor = False
        '
        'chkWeek4Tuesday
        '
        chkWeek4Tuesday.AutoSize = True
        chkWeek4Tuesday.BackColor = System.Drawing.Color.MediumPurple
        chkWeek4Tuesday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek4Tuesday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek4Tuesday.Location = New System.Drawing.Point(222, 118)
        chkWeek4Tuesday.Name = "chkWeek4Tuesday"
        chkWeek4Tuesday.Size = New System.Drawing.Size(64, 19)
        chkWeek4Tuesday.TabIndex = 25
        chkWeek4Tuesday.UseVisualStyleBackColor = False
        '
        'chkWeek5Tuesday
        '
        chkWeek5Tuesday.AutoSize = True
        chkWeek5Tuesday.BackColor = System.Drawing.Color.MediumPurple
        chkWeek5Tuesday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek5Tuesday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek5Tuesday.Location = New System.Drawing.Point(222, 146)
        chkWeek5Tuesday.Name = "chkWeek5Tuesday"
        chkWeek5Tuesday.Size = New System.Drawing.Size(64, 24)
        chkWeek5Tuesday.TabIndex = 26
        chkWeek5Tuesday.UseVisualStyleBackColor = False
        '
        'chkWeek1Wednesday
        '
        chkWeek1Wednesday.AutoSize = True
        chkWeek1Wednesday.BackColor = System.Drawing.Color.GreenYellow
        chkWeek1Wednesday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek1Wednesday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek1Wednesday.Location = New System.Drawing.Point(295, 34)
        chkWeek1Wednesday.Name = "chkWeek1Wednesday"
        chkWeek1Wednesday.Size = New System.Drawing.Size(76, 19)
        chkWeek1Wednesday.TabIndex = 27
        chkWeek1Wednesday.UseVisualStyleBackColor = False
        '
        'chkWeek2Wednesday
        '
        chkWeek2Wednesday.AutoSize = True
        chkWeek2Wednesday.BackColor = System.Drawing.Color.GreenYellow
        chkWeek2Wednesday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek2Wednesday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek2Wednesday.Location = New System.Drawing.Point(295, 62)
        chkWeek2Wednesday.Name = "chkWeek2Wednesday"
        chkWeek2Wednesday.Size = New System.Drawing.Size(76, 19)
        chkWeek2Wednesday.TabIndex = 28
        chkWeek2Wednesday.UseVisualStyleBackColor = False
        '
        'chkWeek3Wednesday
        '
        chkWeek3Wednesday.AutoSize = True
        chkWeek3Wednesday.BackColor = System.Drawing.Color.GreenYellow
        chkWeek3Wednesday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek3Wednesday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek3Wednesday.Location = New System.Drawing.Point(295, 90)
        chkWeek3Wednesday.Name = "chkWeek3Wednesday"
        chkWeek3Wednesday.Size = New System.Drawing.Size(76, 19)
        chkWeek3Wednesday.TabIndex = 29
        chkWeek3Wednesday.UseVisualStyleBackColor = False
        '
        'chkWeek4Wednesday
        '
        chkWeek4Wednesday.AutoSize = True
        chkWeek4Wednesday.BackColor = System.Drawing.Color.GreenYellow
        chkWeek4Wednesday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek4Wednesday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek4Wednesday.Location = New System.Drawing.Point(295, 118)
        chkWeek4Wednesday.Name = "chkWeek4Wednesday"
        chkWeek4Wednesday.Size = New System.Drawing.Size(76, 19)
        chkWeek4Wednesday.TabIndex = 30
        chkWeek4Wednesday.UseVisualStyleBackColor = False
        '
        'chkWeek5Wednesday
        '
        chkWeek5Wednesday.AutoSize = True
        chkWeek5Wednesday.BackColor = System.Drawing.Color.GreenYellow
        chkWeek5Wednesday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek5Wednesday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek5Wednesday.Location = New System.Drawing.Point(295, 146)
        chkWeek5Wednesday.Name = "chkWeek5Wednesday"
        chkWeek5Wednesday.Size = New System.Drawing.Size(76, 24)
        chkWeek5Wednesday.TabIndex = 31
        chkWeek5Wednesday.UseVisualStyleBackColor = False
        '
        'chkWeek1Thursday
        '
        chkWeek1Thursday.AutoSize = True
        chkWeek1Thursday.BackColor = System.Drawing.Color.Magenta
        chkWeek1Thursday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek1Thursday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek1Thursday.Location = New System.Drawing.Point(380, 34)
        chkWeek1Thursday.Name = "chkWeek1Thursday"
        chkWeek1Thursday.Size = New System.Drawing.Size(71, 19)
        chkWeek1Thursday.TabIndex = 32
        chkWeek1Thursday.UseVisualStyleBackColor = False
        '
        'chkWeek2Thursday
        '
        chkWeek2Thursday.AutoSize = True
        chkWeek2Thursday.BackColor = System.Drawing.Color.Magenta
        chkWeek2Thursday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek2Thursday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek2Thursday.Location = New System.Drawing.Point(380, 62)
        chkWeek2Thursday.Name = "chkWeek2Thursday"
        chkWeek2Thursday.Size = New System.Drawing.Size(71, 19)
        chkWeek2Thursday.TabIndex = 33
        chkWeek2Thursday.UseVisualStyleBackColor = False
        '
        'chkWeek3Thursday
        '
        chkWeek3Thursday.AutoSize = True
        chkWeek3Thursday.BackColor = System.Drawing.Color.Magenta
        chkWeek3Thursday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek3Thursday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek3Thursday.Location = New System.Drawing.Point(380, 90)
        chkWeek3Thursday.Name = "chkWeek3Thursday"
        chkWeek3Thursday.Size = New System.Drawing.Size(71, 19)
        chkWeek3Thursday.TabIndex = 34
        chkWeek3Thursday.UseVisualStyleBackColor = False
        '
        'chkWeek4Thursday
        '
        chkWeek4Thursday.AutoSize = True
        chkWeek4Thursday.BackColor = System.Drawing.Color.Magenta
        chkWeek4Thursday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek4Thursday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek4Thursday.Location = New System.Drawing.Point(380, 118)
        chkWeek4Thursday.Name = "chkWeek4Thursday"
        chkWeek4Thursday.Size = New System.Drawing.Size(71, 19)
        chkWeek4Thursday.TabIndex = 35
        chkWeek4Thursday.UseVisualStyleBackColor = False
        '
        'chkWeek5Thursday
        '
        chkWeek5Thursday.AutoSize = True
        chkWeek5Thursday.BackColor = System.Drawing.Color.Magenta
        chkWeek5Thursday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek5Thursday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek5Thursday.Location = New System.Drawing.Point(380, 146)
        chkWeek5Thursday.Name = "chkWeek5Thursday"
        chkWeek5Thursday.Size = New System.Drawing.Size(71, 24)
        chkWeek5Thursday.TabIndex = 36
        chkWeek5Thursday.UseVisualStyleBackColor = False
        '
        'chkWeek1Friday
        '
        chkWeek1Friday.AutoSize = True
        chkWeek1Friday.BackColor = System.Drawing.Color.DeepSkyBlue
        chkWeek1Friday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek1Friday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek1Friday.Location = New System.Drawing.Point(460, 34)
        chkWeek1Friday.Name = "chkWeek1Friday"
        chkWeek1Friday.Size = New System.Drawing.Size(47, 19)
        chkWeek1Friday.TabIndex = 37
        chkWeek1Friday.UseVisualStyleBackColor = False
        '
        'chkWeek2Friday
        '
        chkWeek2Friday.AutoSize = True
        chkWeek2Friday.BackColor = System.Drawing.Color.DeepSkyBlue
        chkWeek2Friday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek2Friday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek2Friday.Location = New System.Drawing.Point(460, 62)
        chkWeek2Friday.Name = "chkWeek2Friday"
        chkWeek2Friday.Size = New System.Drawing.Size(47, 19)
        chkWeek2Friday.TabIndex = 38
        chkWeek2Friday.UseVisualStyleBackColor = False
        '
        'chkWeek3Friday
        '
        chkWeek3Friday.AutoSize = True
        chkWeek3Friday.BackColor = System.Drawing.Color.DeepSkyBlue
        chkWeek3Friday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek3Friday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek3Friday.Location = New System.Drawing.Point(460, 90)
        chkWeek3Friday.Name = "chkWeek3Friday"
        chkWeek3Friday.Size = New System.Drawing.Size(47, 19)
        chkWeek3Friday.TabIndex = 39
        chkWeek3Friday.UseVisualStyleBackColor = False
        '
        'chkWeek4Friday
        '
        chkWeek4Friday.AutoSize = True
        chkWeek4Friday.BackColor = System.Drawing.Color.DeepSkyBlue
        chkWeek4Friday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek4Friday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek4Friday.Location = New System.Drawing.Point(460, 118)
        chkWeek4Friday.Name = "chkWeek4Friday"
        chkWeek4Friday.Size = New System.Drawing.Size(47, 19)
        chkWeek4Friday.TabIndex = 40
        chkWeek4Friday.UseVisualStyleBackColor = False
        '
        'chkWeek5Friday
        '
        chkWeek5Friday.AutoSize = True
        chkWeek5Friday.BackColor = System.Drawing.Color.DeepSkyBlue
        chkWeek5Friday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek5Friday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek5Friday.Location = New System.Drawing.Point(460, 146)
        chkWeek5Friday.Name = "chkWeek5Friday"
        chkWeek5Friday.Size = New System.Drawing.Size(47, 24)
        chkWeek5Friday.TabIndex = 41
        chkWeek5Friday.UseVisualStyleBackColor = False
        '
        'chkWeek1Saturday
        '
        chkWeek1Saturday.AutoSize = True
        chkWeek1Saturday.BackColor = System.Drawing.Color.Gold
        chkWeek1Saturday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek1Saturday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek1Saturday.Location = New System.Drawing.Point(516, 34)
        chkWeek1Saturday.Name = "chkWeek1Saturday"
        chkWeek1Saturday.Size = New System.Drawing.Size(69, 19)
        chkWeek1Saturday.TabIndex = 42
        chkWeek1Saturday.UseVisualStyleBackColor = False
        '
        'chkWeek2Saturday
        '
        chkWeek2Saturday.AutoSize = True
        chkWeek2Saturday.BackColor = System.Drawing.Color.Gold
        chkWeek2Saturday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek2Saturday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek2Saturday.Location = New System.Drawing.Point(516, 62)
        chkWeek2Saturday.Name = "chkWeek2Saturday"
        chkWeek2Saturday.Size = New System.Drawing.Size(69, 19)
        chkWeek2Saturday.TabIndex = 43
        chkWeek2Saturday.UseVisualStyleBackColor = False
        '
        'chkWeek3Saturday
        '
        chkWeek3Saturday.AutoSize = True
        chkWeek3Saturday.BackColor = System.Drawing.Color.Gold
        chkWeek3Saturday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek3Saturday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek3Saturday.Location = New System.Drawing.Point(516, 90)
        chkWeek3Saturday.Name = "chkWeek3Saturday"
        chkWeek3Saturday.Size = New System.Drawing.Size(69, 19)
        chkWeek3Saturday.TabIndex = 44
        chkWeek3Saturday.UseVisualStyleBackColor = False
        '
        'chkWeek4Saturday
        '
        chkWeek4Saturday.AutoSize = True
        chkWeek4Saturday.BackColor = System.Drawing.Color.Gold
        chkWeek4Saturday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek4Saturday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek4Saturday.Location = New System.Drawing.Point(516, 118)
        chkWeek4Saturday.Name = "chkWeek4Saturday"
        chkWeek4Saturday.Size = New System.Drawing.Size(69, 19)
        chkWeek4Saturday.TabIndex = 45
        chkWeek4Saturday.UseVisualStyleBackColor = False
        '
        'chkWeek5Saturday
        '
        chkWeek5Saturday.AutoSize = True
        chkWeek5Saturday.BackColor = System.Drawing.Color.Gold
        chkWeek5Saturday.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        chkWeek5Saturday.Dock = System.Windows.Forms.DockStyle.Fill
        chkWeek5Saturday.Location = New System.Drawing.Point(516, 146)
        chkWeek5Saturday.Name = "chkWeek5Saturday"
        chkWeek5Saturday.Size = New System.Drawing.Size(69, 24)
        chkWeek5Saturday.TabIndex = 46
        chkWeek5Saturday.UseVisualStyleBackColor = False
        '
        'LabelDCS22
        '
        LabelDCS22.AutoSize = True
        LabelDCS22.BackColor = System.Drawing.Color.Black
        LabelDCS22.DisableRightButtonSwap = False
        LabelDCS22.Dock = System.Windows.Forms.DockStyle.Fill
        LabelDCS22.ForeColor = System.Drawing.Color.White
        LabelDCS22.Location = New System.Drawing.Point(3, 0)
        LabelDCS22.Name = "LabelDCS22"
        LabelDCS22.SecondaryText = Nothing
        LabelDCS22.Size = New System.Drawing.Size(605, 30)
        LabelDCS22.TabIndex = 1
        LabelDCS22.Text = "Boundaries"
        '
        'btnBoundary
        '
        btnBoundary.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        btnBoundary.Location = New System.Drawing.Point(513, 261)
        btnBoundary.Name = "btnBoundary"
        btnBoundary.Size = New System.Drawing.Size(95, 28)
        btnBoundary.TabIndex = 2
        btnBoundary.Text = "Apply"
        btnBoundary.UseVisualStyleBackColor = True
        '
        'TextBoxDCS2
        '
        TextBoxDCS2.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Whole_Number
        TextBoxDCS2.DecimalPlaces = 0
        TextBoxDCS2.FocusBackColor = System.Drawing.Color.White
        TextBoxDCS2.FocusForeColor = System.Drawing.Color.Black
        TextBoxDCS2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        TextBoxDCS2.ForeColor = System.Drawing.Color.Silver
        TextBoxDCS2.InlineText = Nothing
        TextBoxDCS2.IsNegativeAllowed = False
        TextBoxDCS2.Location = New System.Drawing.Point(148, 20)
        TextBoxDCS2.MaxLines = 0R
        TextBoxDCS2.MaxValue = 0R
        TextBoxDCS2.MinValue = 0R
        TextBoxDCS2.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        TextBoxDCS2.Name = "TextBoxDCS2"
        TextBoxDCS2.ShowSearchButton = False
        TextBoxDCS2.Size = New System.Drawing.Size(139, 25)
        TextBoxDCS2.SuppressNavigation = False
        TextBoxDCS2.TabIndex = 53
        TextBoxDCS2.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Number
        '
        'IBizERPDemo36DataSet1
        '
        IBizERPDemo36DataSet1.DataSetName = "IBizERPDemo36DataSet"
        IBizERPDemo36DataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'LabelDCS65
        '
        LabelDCS65.AutoSize = True
        LabelDCS65.DisableRightButtonSwap = False
        LabelDCS65.Dock = System.Windows.Forms.DockStyle.Fill
        LabelDCS65.Location = New System.Drawing.Point(3, 78)
        LabelDCS65.Name = "LabelDCS65"
        LabelDCS65.SecondaryText = Nothing
        LabelDCS65.Size = New System.Drawing.Size(149, 41)
        LabelDCS65.TabIndex = 21
        LabelDCS65.Text = "One point is equal to "
        '
        'txtPointsValue
        '
        txtPointsValue.Datatype = DCSCustomControls.TextBoxDCS.mDatatype.Negative_Allowed_Decimal
        txtPointsValue.DecimalPlaces = 2
        txtPointsValue.Dock = System.Windows.Forms.DockStyle.Fill
        txtPointsValue.FocusBackColor = System.Drawing.Color.White
        txtPointsValue.FocusForeColor = System.Drawing.Color.Black
        txtPointsValue.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Italic)
        txtPointsValue.ForeColor = System.Drawing.Color.Silver
        txtPointsValue.InlineText = "Total Point to get Discount"
        txtPointsValue.IsNegativeAllowed = False
        txtPointsValue.Location = New System.Drawing.Point(158, 81)
        txtPointsValue.MaxLines = 0R
        txtPointsValue.MaxValue = 0R
        txtPointsValue.MinValue = 0R
        txtPointsValue.MyFont = New System.Drawing.Font("Segoe UI", 10.0!)
        txtPointsValue.Name = "txtPointsValue"
        txtPointsValue.ShowSearchButton = False
        txtPointsValue.Size = New System.Drawing.Size(149, 25)
        txtPointsValue.SuppressNavigation = False
        txtPointsValue.TabIndex = 22
        txtPointsValue.TextFormat = DCSCustomControls.TextBoxDCS.mTextFormat.Number
        '
        'frmOffers
        '
        AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        ClientSize = New System.Drawing.Size(957, 603)
        Controls.Add(TableLayoutPanelDCS1)
        Controls.Add(panelsearch)
        Controls.Add(PanelBoundaries)
        Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        KeyPreview = True
        Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        MaximizeBox = False
        MinimizeBox = False
        Name = "frmOffers"
        Text = "Offers"
        TableLayoutPanelDCS1.ResumeLayout(False)
        TableLayoutPanelDCS1.PerformLayout()
        TableLayoutPanel2.ResumeLayout(False)
        TableLayoutPanelDCS4.ResumeLayout(False)
        TabOffer.ResumeLayout(False)
        CumilativeSchemes.ResumeLayout(False)
        TableLayoutPanelDCS2.ResumeLayout(False)
        tabItemSales.ResumeLayout(False)
        SalesValue.ResumeLayout(False)
        TableLayoutPanelDCS6.ResumeLayout(False)
        TableLayoutPanelDCS6.PerformLayout()
        ItemCateWise.ResumeLayout(False)
        tblItemCategory.ResumeLayout(False)
        ItemWise.ResumeLayout(False)
        TableLayoutPanelDCS7.ResumeLayout(False)
        TableLayoutPanelDCS7.PerformLayout()
        DirectCast(DGVItemWiseLaw, System.ComponentModel.ISupportInitialize).EndInit()
        CategoryWise.ResumeLayout(False)
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        DirectCast(DGVCategoryWiseLaw, System.ComponentModel.ISupportInitialize).EndInit()
        TableLayoutPanelDCS9.ResumeLayout(False)
        TableLayoutPanelDCS9.PerformLayout()
        TableLayoutPanelDCS10.ResumeLayout(False)
        TableLayoutPanelDCS10.PerformLayout()
        SingleBill.ResumeLayout(False)
        tlpSearch.ResumeLayout(False)
        tlpSearch.PerformLayout()
        TableLayoutPanelDCS5.ResumeLayout(False)
        TableLayoutPanelDCS5.PerformLayout()
        DirectCast(dvgData, System.ComponentModel.ISupportInitialize).EndInit()
        TableLayoutPanelDCS3.ResumeLayout(False)
        TableLayoutPanelDCS3.PerformLayout()
        GiftVoucher.ResumeLayout(False)
        TableLayoutPanelDCS8.ResumeLayout(False)
        TableLayoutPanelDCS8.PerformLayout()
        DirectCast(DGVGiftVoucher, System.ComponentModel.ISupportInitialize).EndInit()
        TableLayoutPanelDCS11.ResumeLayout(False)
        TableLayoutPanelDCS11.PerformLayout()
        panelsearch.ResumeLayout(False)
        tlpitem.ResumeLayout(False)
        tlpitem.PerformLayout()
        DirectCast(dgvSubMenu, System.ComponentModel.ISupportInitialize).EndInit()
        PanelBoundaries.ResumeLayout(False)
        PanelBoundaries.PerformLayout()
        TabBoundary.ResumeLayout(False)
        TimeBoundaries.ResumeLayout(False)
        TimeBoundaries.PerformLayout()
        DayBoundaries.ResumeLayout(False)
        Tlpdayboundary.ResumeLayout(False)
        Tlpdayboundary.PerformLayout()
        DirectCast(IBizERPDemo36DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)

    End Sub

End Class
