<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConstraintList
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
        Me.cbConstraint001 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint002 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint003 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint004 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint005 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint010 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint009 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint008 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint007 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint006 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint020 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint019 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint018 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint017 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint016 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint015 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint014 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint013 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint012 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint011 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint040 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint039 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint038 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint037 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint036 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint035 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint034 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint033 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint032 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint031 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint030 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint029 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint028 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint027 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint026 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint025 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint024 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint023 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint022 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint021 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint000 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint049 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint048 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint047 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint046 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint045 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint044 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint043 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint042 = New System.Windows.Forms.CheckBox()
        Me.cbConstraint041 = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cbConstraint001
        '
        Me.cbConstraint001.AutoSize = True
        Me.cbConstraint001.Location = New System.Drawing.Point(41, 78)
        Me.cbConstraint001.Name = "cbConstraint001"
        Me.cbConstraint001.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint001.TabIndex = 0
        Me.cbConstraint001.UseVisualStyleBackColor = True
        Me.cbConstraint001.Visible = False
        '
        'cbConstraint002
        '
        Me.cbConstraint002.AutoSize = True
        Me.cbConstraint002.Location = New System.Drawing.Point(41, 98)
        Me.cbConstraint002.Name = "cbConstraint002"
        Me.cbConstraint002.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint002.TabIndex = 1
        Me.cbConstraint002.UseVisualStyleBackColor = True
        Me.cbConstraint002.Visible = False
        '
        'cbConstraint003
        '
        Me.cbConstraint003.AutoSize = True
        Me.cbConstraint003.Location = New System.Drawing.Point(41, 121)
        Me.cbConstraint003.Name = "cbConstraint003"
        Me.cbConstraint003.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint003.TabIndex = 2
        Me.cbConstraint003.UseVisualStyleBackColor = True
        Me.cbConstraint003.Visible = False
        '
        'cbConstraint004
        '
        Me.cbConstraint004.AutoSize = True
        Me.cbConstraint004.Location = New System.Drawing.Point(41, 144)
        Me.cbConstraint004.Name = "cbConstraint004"
        Me.cbConstraint004.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint004.TabIndex = 3
        Me.cbConstraint004.UseVisualStyleBackColor = True
        Me.cbConstraint004.Visible = False
        '
        'cbConstraint005
        '
        Me.cbConstraint005.AutoSize = True
        Me.cbConstraint005.Location = New System.Drawing.Point(41, 167)
        Me.cbConstraint005.Name = "cbConstraint005"
        Me.cbConstraint005.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint005.TabIndex = 4
        Me.cbConstraint005.UseVisualStyleBackColor = True
        Me.cbConstraint005.Visible = False
        '
        'cbConstraint010
        '
        Me.cbConstraint010.AutoSize = True
        Me.cbConstraint010.Location = New System.Drawing.Point(41, 282)
        Me.cbConstraint010.Name = "cbConstraint010"
        Me.cbConstraint010.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint010.TabIndex = 9
        Me.cbConstraint010.UseVisualStyleBackColor = True
        Me.cbConstraint010.Visible = False
        '
        'cbConstraint009
        '
        Me.cbConstraint009.AutoSize = True
        Me.cbConstraint009.Location = New System.Drawing.Point(41, 259)
        Me.cbConstraint009.Name = "cbConstraint009"
        Me.cbConstraint009.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint009.TabIndex = 8
        Me.cbConstraint009.UseVisualStyleBackColor = True
        Me.cbConstraint009.Visible = False
        '
        'cbConstraint008
        '
        Me.cbConstraint008.AutoSize = True
        Me.cbConstraint008.Location = New System.Drawing.Point(41, 236)
        Me.cbConstraint008.Name = "cbConstraint008"
        Me.cbConstraint008.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint008.TabIndex = 7
        Me.cbConstraint008.UseVisualStyleBackColor = True
        Me.cbConstraint008.Visible = False
        '
        'cbConstraint007
        '
        Me.cbConstraint007.AutoSize = True
        Me.cbConstraint007.Location = New System.Drawing.Point(41, 213)
        Me.cbConstraint007.Name = "cbConstraint007"
        Me.cbConstraint007.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint007.TabIndex = 6
        Me.cbConstraint007.UseVisualStyleBackColor = True
        Me.cbConstraint007.Visible = False
        '
        'cbConstraint006
        '
        Me.cbConstraint006.AutoSize = True
        Me.cbConstraint006.Location = New System.Drawing.Point(41, 190)
        Me.cbConstraint006.Name = "cbConstraint006"
        Me.cbConstraint006.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint006.TabIndex = 5
        Me.cbConstraint006.UseVisualStyleBackColor = True
        Me.cbConstraint006.Visible = False
        '
        'cbConstraint020
        '
        Me.cbConstraint020.AutoSize = True
        Me.cbConstraint020.Location = New System.Drawing.Point(41, 509)
        Me.cbConstraint020.Name = "cbConstraint020"
        Me.cbConstraint020.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint020.TabIndex = 19
        Me.cbConstraint020.UseVisualStyleBackColor = True
        Me.cbConstraint020.Visible = False
        '
        'cbConstraint019
        '
        Me.cbConstraint019.AutoSize = True
        Me.cbConstraint019.Location = New System.Drawing.Point(41, 486)
        Me.cbConstraint019.Name = "cbConstraint019"
        Me.cbConstraint019.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint019.TabIndex = 18
        Me.cbConstraint019.UseVisualStyleBackColor = True
        Me.cbConstraint019.Visible = False
        '
        'cbConstraint018
        '
        Me.cbConstraint018.AutoSize = True
        Me.cbConstraint018.Location = New System.Drawing.Point(41, 463)
        Me.cbConstraint018.Name = "cbConstraint018"
        Me.cbConstraint018.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint018.TabIndex = 17
        Me.cbConstraint018.UseVisualStyleBackColor = True
        Me.cbConstraint018.Visible = False
        '
        'cbConstraint017
        '
        Me.cbConstraint017.AutoSize = True
        Me.cbConstraint017.Location = New System.Drawing.Point(41, 440)
        Me.cbConstraint017.Name = "cbConstraint017"
        Me.cbConstraint017.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint017.TabIndex = 16
        Me.cbConstraint017.UseVisualStyleBackColor = True
        Me.cbConstraint017.Visible = False
        '
        'cbConstraint016
        '
        Me.cbConstraint016.AutoSize = True
        Me.cbConstraint016.Location = New System.Drawing.Point(41, 417)
        Me.cbConstraint016.Name = "cbConstraint016"
        Me.cbConstraint016.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint016.TabIndex = 15
        Me.cbConstraint016.UseVisualStyleBackColor = True
        Me.cbConstraint016.Visible = False
        '
        'cbConstraint015
        '
        Me.cbConstraint015.AutoSize = True
        Me.cbConstraint015.Location = New System.Drawing.Point(41, 394)
        Me.cbConstraint015.Name = "cbConstraint015"
        Me.cbConstraint015.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint015.TabIndex = 14
        Me.cbConstraint015.UseVisualStyleBackColor = True
        Me.cbConstraint015.Visible = False
        '
        'cbConstraint014
        '
        Me.cbConstraint014.AutoSize = True
        Me.cbConstraint014.Location = New System.Drawing.Point(41, 371)
        Me.cbConstraint014.Name = "cbConstraint014"
        Me.cbConstraint014.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint014.TabIndex = 13
        Me.cbConstraint014.UseVisualStyleBackColor = True
        Me.cbConstraint014.Visible = False
        '
        'cbConstraint013
        '
        Me.cbConstraint013.AutoSize = True
        Me.cbConstraint013.Location = New System.Drawing.Point(41, 348)
        Me.cbConstraint013.Name = "cbConstraint013"
        Me.cbConstraint013.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint013.TabIndex = 12
        Me.cbConstraint013.UseVisualStyleBackColor = True
        Me.cbConstraint013.Visible = False
        '
        'cbConstraint012
        '
        Me.cbConstraint012.AutoSize = True
        Me.cbConstraint012.Location = New System.Drawing.Point(41, 325)
        Me.cbConstraint012.Name = "cbConstraint012"
        Me.cbConstraint012.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint012.TabIndex = 11
        Me.cbConstraint012.UseVisualStyleBackColor = True
        Me.cbConstraint012.Visible = False
        '
        'cbConstraint011
        '
        Me.cbConstraint011.AutoSize = True
        Me.cbConstraint011.Location = New System.Drawing.Point(41, 302)
        Me.cbConstraint011.Name = "cbConstraint011"
        Me.cbConstraint011.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint011.TabIndex = 10
        Me.cbConstraint011.UseVisualStyleBackColor = True
        Me.cbConstraint011.Visible = False
        '
        'cbConstraint040
        '
        Me.cbConstraint040.AutoSize = True
        Me.cbConstraint040.Location = New System.Drawing.Point(41, 963)
        Me.cbConstraint040.Name = "cbConstraint040"
        Me.cbConstraint040.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint040.TabIndex = 39
        Me.cbConstraint040.UseVisualStyleBackColor = True
        Me.cbConstraint040.Visible = False
        '
        'cbConstraint039
        '
        Me.cbConstraint039.AutoSize = True
        Me.cbConstraint039.Location = New System.Drawing.Point(41, 940)
        Me.cbConstraint039.Name = "cbConstraint039"
        Me.cbConstraint039.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint039.TabIndex = 38
        Me.cbConstraint039.UseVisualStyleBackColor = True
        Me.cbConstraint039.Visible = False
        '
        'cbConstraint038
        '
        Me.cbConstraint038.AutoSize = True
        Me.cbConstraint038.Location = New System.Drawing.Point(41, 917)
        Me.cbConstraint038.Name = "cbConstraint038"
        Me.cbConstraint038.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint038.TabIndex = 37
        Me.cbConstraint038.UseVisualStyleBackColor = True
        Me.cbConstraint038.Visible = False
        '
        'cbConstraint037
        '
        Me.cbConstraint037.AutoSize = True
        Me.cbConstraint037.Location = New System.Drawing.Point(41, 894)
        Me.cbConstraint037.Name = "cbConstraint037"
        Me.cbConstraint037.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint037.TabIndex = 36
        Me.cbConstraint037.UseVisualStyleBackColor = True
        Me.cbConstraint037.Visible = False
        '
        'cbConstraint036
        '
        Me.cbConstraint036.AutoSize = True
        Me.cbConstraint036.Location = New System.Drawing.Point(41, 871)
        Me.cbConstraint036.Name = "cbConstraint036"
        Me.cbConstraint036.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint036.TabIndex = 35
        Me.cbConstraint036.UseVisualStyleBackColor = True
        Me.cbConstraint036.Visible = False
        '
        'cbConstraint035
        '
        Me.cbConstraint035.AutoSize = True
        Me.cbConstraint035.Location = New System.Drawing.Point(41, 848)
        Me.cbConstraint035.Name = "cbConstraint035"
        Me.cbConstraint035.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint035.TabIndex = 34
        Me.cbConstraint035.UseVisualStyleBackColor = True
        Me.cbConstraint035.Visible = False
        '
        'cbConstraint034
        '
        Me.cbConstraint034.AutoSize = True
        Me.cbConstraint034.Location = New System.Drawing.Point(41, 825)
        Me.cbConstraint034.Name = "cbConstraint034"
        Me.cbConstraint034.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint034.TabIndex = 33
        Me.cbConstraint034.UseVisualStyleBackColor = True
        Me.cbConstraint034.Visible = False
        '
        'cbConstraint033
        '
        Me.cbConstraint033.AutoSize = True
        Me.cbConstraint033.Location = New System.Drawing.Point(41, 802)
        Me.cbConstraint033.Name = "cbConstraint033"
        Me.cbConstraint033.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint033.TabIndex = 32
        Me.cbConstraint033.UseVisualStyleBackColor = True
        Me.cbConstraint033.Visible = False
        '
        'cbConstraint032
        '
        Me.cbConstraint032.AutoSize = True
        Me.cbConstraint032.Location = New System.Drawing.Point(41, 779)
        Me.cbConstraint032.Name = "cbConstraint032"
        Me.cbConstraint032.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint032.TabIndex = 31
        Me.cbConstraint032.UseVisualStyleBackColor = True
        Me.cbConstraint032.Visible = False
        '
        'cbConstraint031
        '
        Me.cbConstraint031.AutoSize = True
        Me.cbConstraint031.Location = New System.Drawing.Point(41, 756)
        Me.cbConstraint031.Name = "cbConstraint031"
        Me.cbConstraint031.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint031.TabIndex = 30
        Me.cbConstraint031.UseVisualStyleBackColor = True
        Me.cbConstraint031.Visible = False
        '
        'cbConstraint030
        '
        Me.cbConstraint030.AutoSize = True
        Me.cbConstraint030.Location = New System.Drawing.Point(41, 736)
        Me.cbConstraint030.Name = "cbConstraint030"
        Me.cbConstraint030.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint030.TabIndex = 29
        Me.cbConstraint030.UseVisualStyleBackColor = True
        Me.cbConstraint030.Visible = False
        '
        'cbConstraint029
        '
        Me.cbConstraint029.AutoSize = True
        Me.cbConstraint029.Location = New System.Drawing.Point(41, 713)
        Me.cbConstraint029.Name = "cbConstraint029"
        Me.cbConstraint029.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint029.TabIndex = 28
        Me.cbConstraint029.UseVisualStyleBackColor = True
        Me.cbConstraint029.Visible = False
        '
        'cbConstraint028
        '
        Me.cbConstraint028.AutoSize = True
        Me.cbConstraint028.Location = New System.Drawing.Point(41, 690)
        Me.cbConstraint028.Name = "cbConstraint028"
        Me.cbConstraint028.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint028.TabIndex = 27
        Me.cbConstraint028.UseVisualStyleBackColor = True
        Me.cbConstraint028.Visible = False
        '
        'cbConstraint027
        '
        Me.cbConstraint027.AutoSize = True
        Me.cbConstraint027.Location = New System.Drawing.Point(41, 667)
        Me.cbConstraint027.Name = "cbConstraint027"
        Me.cbConstraint027.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint027.TabIndex = 26
        Me.cbConstraint027.UseVisualStyleBackColor = True
        Me.cbConstraint027.Visible = False
        '
        'cbConstraint026
        '
        Me.cbConstraint026.AutoSize = True
        Me.cbConstraint026.Location = New System.Drawing.Point(41, 644)
        Me.cbConstraint026.Name = "cbConstraint026"
        Me.cbConstraint026.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint026.TabIndex = 25
        Me.cbConstraint026.UseVisualStyleBackColor = True
        Me.cbConstraint026.Visible = False
        '
        'cbConstraint025
        '
        Me.cbConstraint025.AutoSize = True
        Me.cbConstraint025.Location = New System.Drawing.Point(41, 621)
        Me.cbConstraint025.Name = "cbConstraint025"
        Me.cbConstraint025.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint025.TabIndex = 24
        Me.cbConstraint025.UseVisualStyleBackColor = True
        Me.cbConstraint025.Visible = False
        '
        'cbConstraint024
        '
        Me.cbConstraint024.AutoSize = True
        Me.cbConstraint024.Location = New System.Drawing.Point(41, 598)
        Me.cbConstraint024.Name = "cbConstraint024"
        Me.cbConstraint024.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint024.TabIndex = 23
        Me.cbConstraint024.UseVisualStyleBackColor = True
        Me.cbConstraint024.Visible = False
        '
        'cbConstraint023
        '
        Me.cbConstraint023.AutoSize = True
        Me.cbConstraint023.Location = New System.Drawing.Point(41, 575)
        Me.cbConstraint023.Name = "cbConstraint023"
        Me.cbConstraint023.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint023.TabIndex = 22
        Me.cbConstraint023.UseVisualStyleBackColor = True
        Me.cbConstraint023.Visible = False
        '
        'cbConstraint022
        '
        Me.cbConstraint022.AutoSize = True
        Me.cbConstraint022.Location = New System.Drawing.Point(41, 552)
        Me.cbConstraint022.Name = "cbConstraint022"
        Me.cbConstraint022.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint022.TabIndex = 21
        Me.cbConstraint022.UseVisualStyleBackColor = True
        Me.cbConstraint022.Visible = False
        '
        'cbConstraint021
        '
        Me.cbConstraint021.AutoSize = True
        Me.cbConstraint021.Location = New System.Drawing.Point(41, 529)
        Me.cbConstraint021.Name = "cbConstraint021"
        Me.cbConstraint021.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint021.TabIndex = 20
        Me.cbConstraint021.UseVisualStyleBackColor = True
        Me.cbConstraint021.Visible = False
        '
        'cbConstraint000
        '
        Me.cbConstraint000.AutoSize = True
        Me.cbConstraint000.Location = New System.Drawing.Point(41, 58)
        Me.cbConstraint000.Name = "cbConstraint000"
        Me.cbConstraint000.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint000.TabIndex = 49
        Me.cbConstraint000.UseVisualStyleBackColor = True
        Me.cbConstraint000.Visible = False
        '
        'cbConstraint049
        '
        Me.cbConstraint049.AutoSize = True
        Me.cbConstraint049.Location = New System.Drawing.Point(41, 1167)
        Me.cbConstraint049.Name = "cbConstraint049"
        Me.cbConstraint049.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint049.TabIndex = 48
        Me.cbConstraint049.UseVisualStyleBackColor = True
        Me.cbConstraint049.Visible = False
        '
        'cbConstraint048
        '
        Me.cbConstraint048.AutoSize = True
        Me.cbConstraint048.Location = New System.Drawing.Point(41, 1144)
        Me.cbConstraint048.Name = "cbConstraint048"
        Me.cbConstraint048.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint048.TabIndex = 47
        Me.cbConstraint048.UseVisualStyleBackColor = True
        Me.cbConstraint048.Visible = False
        '
        'cbConstraint047
        '
        Me.cbConstraint047.AutoSize = True
        Me.cbConstraint047.Location = New System.Drawing.Point(41, 1121)
        Me.cbConstraint047.Name = "cbConstraint047"
        Me.cbConstraint047.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint047.TabIndex = 46
        Me.cbConstraint047.UseVisualStyleBackColor = True
        Me.cbConstraint047.Visible = False
        '
        'cbConstraint046
        '
        Me.cbConstraint046.AutoSize = True
        Me.cbConstraint046.Location = New System.Drawing.Point(41, 1098)
        Me.cbConstraint046.Name = "cbConstraint046"
        Me.cbConstraint046.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint046.TabIndex = 45
        Me.cbConstraint046.UseVisualStyleBackColor = True
        Me.cbConstraint046.Visible = False
        '
        'cbConstraint045
        '
        Me.cbConstraint045.AutoSize = True
        Me.cbConstraint045.Location = New System.Drawing.Point(41, 1075)
        Me.cbConstraint045.Name = "cbConstraint045"
        Me.cbConstraint045.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint045.TabIndex = 44
        Me.cbConstraint045.UseVisualStyleBackColor = True
        Me.cbConstraint045.Visible = False
        '
        'cbConstraint044
        '
        Me.cbConstraint044.AutoSize = True
        Me.cbConstraint044.Location = New System.Drawing.Point(41, 1052)
        Me.cbConstraint044.Name = "cbConstraint044"
        Me.cbConstraint044.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint044.TabIndex = 43
        Me.cbConstraint044.UseVisualStyleBackColor = True
        Me.cbConstraint044.Visible = False
        '
        'cbConstraint043
        '
        Me.cbConstraint043.AutoSize = True
        Me.cbConstraint043.Location = New System.Drawing.Point(41, 1029)
        Me.cbConstraint043.Name = "cbConstraint043"
        Me.cbConstraint043.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint043.TabIndex = 42
        Me.cbConstraint043.UseVisualStyleBackColor = True
        Me.cbConstraint043.Visible = False
        '
        'cbConstraint042
        '
        Me.cbConstraint042.AutoSize = True
        Me.cbConstraint042.Location = New System.Drawing.Point(41, 1006)
        Me.cbConstraint042.Name = "cbConstraint042"
        Me.cbConstraint042.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint042.TabIndex = 41
        Me.cbConstraint042.UseVisualStyleBackColor = True
        Me.cbConstraint042.Visible = False
        '
        'cbConstraint041
        '
        Me.cbConstraint041.AutoSize = True
        Me.cbConstraint041.Location = New System.Drawing.Point(41, 983)
        Me.cbConstraint041.Name = "cbConstraint041"
        Me.cbConstraint041.Size = New System.Drawing.Size(15, 14)
        Me.cbConstraint041.TabIndex = 40
        Me.cbConstraint041.UseVisualStyleBackColor = True
        Me.cbConstraint041.Visible = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnOK.Location = New System.Drawing.Point(65, 17)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 22)
        Me.btnOK.TabIndex = 50
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'frmConstraintList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(234, 566)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cbConstraint000)
        Me.Controls.Add(Me.cbConstraint049)
        Me.Controls.Add(Me.cbConstraint048)
        Me.Controls.Add(Me.cbConstraint047)
        Me.Controls.Add(Me.cbConstraint046)
        Me.Controls.Add(Me.cbConstraint045)
        Me.Controls.Add(Me.cbConstraint044)
        Me.Controls.Add(Me.cbConstraint043)
        Me.Controls.Add(Me.cbConstraint042)
        Me.Controls.Add(Me.cbConstraint041)
        Me.Controls.Add(Me.cbConstraint040)
        Me.Controls.Add(Me.cbConstraint039)
        Me.Controls.Add(Me.cbConstraint038)
        Me.Controls.Add(Me.cbConstraint037)
        Me.Controls.Add(Me.cbConstraint036)
        Me.Controls.Add(Me.cbConstraint035)
        Me.Controls.Add(Me.cbConstraint034)
        Me.Controls.Add(Me.cbConstraint033)
        Me.Controls.Add(Me.cbConstraint032)
        Me.Controls.Add(Me.cbConstraint031)
        Me.Controls.Add(Me.cbConstraint030)
        Me.Controls.Add(Me.cbConstraint029)
        Me.Controls.Add(Me.cbConstraint028)
        Me.Controls.Add(Me.cbConstraint027)
        Me.Controls.Add(Me.cbConstraint026)
        Me.Controls.Add(Me.cbConstraint025)
        Me.Controls.Add(Me.cbConstraint024)
        Me.Controls.Add(Me.cbConstraint023)
        Me.Controls.Add(Me.cbConstraint022)
        Me.Controls.Add(Me.cbConstraint021)
        Me.Controls.Add(Me.cbConstraint020)
        Me.Controls.Add(Me.cbConstraint019)
        Me.Controls.Add(Me.cbConstraint018)
        Me.Controls.Add(Me.cbConstraint017)
        Me.Controls.Add(Me.cbConstraint016)
        Me.Controls.Add(Me.cbConstraint015)
        Me.Controls.Add(Me.cbConstraint014)
        Me.Controls.Add(Me.cbConstraint013)
        Me.Controls.Add(Me.cbConstraint012)
        Me.Controls.Add(Me.cbConstraint011)
        Me.Controls.Add(Me.cbConstraint010)
        Me.Controls.Add(Me.cbConstraint009)
        Me.Controls.Add(Me.cbConstraint008)
        Me.Controls.Add(Me.cbConstraint007)
        Me.Controls.Add(Me.cbConstraint006)
        Me.Controls.Add(Me.cbConstraint005)
        Me.Controls.Add(Me.cbConstraint004)
        Me.Controls.Add(Me.cbConstraint003)
        Me.Controls.Add(Me.cbConstraint002)
        Me.Controls.Add(Me.cbConstraint001)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmConstraintList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Constraint List"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbConstraint001 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint002 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint003 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint004 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint005 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint010 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint009 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint008 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint007 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint006 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint020 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint019 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint018 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint017 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint016 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint015 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint014 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint013 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint012 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint011 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint040 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint039 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint038 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint037 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint036 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint035 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint034 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint033 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint032 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint031 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint030 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint029 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint028 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint027 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint026 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint025 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint024 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint023 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint022 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint021 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint000 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint049 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint048 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint047 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint046 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint045 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint044 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint043 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint042 As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstraint041 As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
