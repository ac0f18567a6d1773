<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrebGeoms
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrebGeoms))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnChannelNet = New System.Windows.Forms.Button()
        Me.btnCylinderWVanes = New System.Windows.Forms.Button()
        Me.btnOpenWedgeChannel = New System.Windows.Forms.Button()
        Me.btnGraduatedCylinder = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.btnBubbleTriangFeature = New System.Windows.Forms.Button()
        Me.btnCylWVane = New System.Windows.Forms.Button()
        Me.btnDropChannel = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btnDrops = New System.Windows.Forms.Button()
        Me.btnBubbleInWedge = New System.Windows.Forms.Button()
        Me.btnNPrism = New System.Windows.Forms.Button()
        Me.btnSurfaceInCones = New System.Windows.Forms.Button()
        Me.btnCCC = New System.Windows.Forms.Button()
        Me.btnVPR = New System.Windows.Forms.Button()
        Me.btnTetrahedron = New System.Windows.Forms.Button()
        Me.btnOpenStar = New System.Windows.Forms.Button()
        Me.btnStringFlower = New System.Windows.Forms.Button()
        Me.btn2bubbles = New System.Windows.Forms.Button()
        Me.btnTankBaseExposed = New System.Windows.Forms.Button()
        Me.btnBridge = New System.Windows.Forms.Button()
        Me.btn4n2bubbles = New System.Windows.Forms.Button()
        Me.btn3n2bubbles = New System.Windows.Forms.Button()
        Me.btnCatenoid = New System.Windows.Forms.Button()
        Me.btnRingBlob = New System.Windows.Forms.Button()
        Me.btnCurvedCapillary = New System.Windows.Forms.Button()
        Me.btnQuad = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnChannelNet
        '
        Me.btnChannelNet.BackColor = System.Drawing.SystemColors.Window
        Me.btnChannelNet.BackgroundImage = CType(resources.GetObject("btnChannelNet.BackgroundImage"), System.Drawing.Image)
        Me.btnChannelNet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnChannelNet.Enabled = False
        Me.btnChannelNet.Location = New System.Drawing.Point(631, 317)
        Me.btnChannelNet.Name = "btnChannelNet"
        Me.btnChannelNet.Size = New System.Drawing.Size(150, 150)
        Me.btnChannelNet.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.btnChannelNet, "Channel network")
        Me.btnChannelNet.UseVisualStyleBackColor = False
        Me.btnChannelNet.Visible = False
        '
        'btnCylinderWVanes
        '
        Me.btnCylinderWVanes.BackColor = System.Drawing.SystemColors.Window
        Me.btnCylinderWVanes.BackgroundImage = CType(resources.GetObject("btnCylinderWVanes.BackgroundImage"), System.Drawing.Image)
        Me.btnCylinderWVanes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCylinderWVanes.Location = New System.Drawing.Point(475, 474)
        Me.btnCylinderWVanes.Name = "btnCylinderWVanes"
        Me.btnCylinderWVanes.Size = New System.Drawing.Size(150, 150)
        Me.btnCylinderWVanes.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.btnCylinderWVanes, "Cylinder of Tear Drop Section Populated with Vanes")
        Me.btnCylinderWVanes.UseVisualStyleBackColor = False
        Me.btnCylinderWVanes.Visible = False
        '
        'btnOpenWedgeChannel
        '
        Me.btnOpenWedgeChannel.BackColor = System.Drawing.SystemColors.Window
        Me.btnOpenWedgeChannel.BackgroundImage = CType(resources.GetObject("btnOpenWedgeChannel.BackgroundImage"), System.Drawing.Image)
        Me.btnOpenWedgeChannel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnOpenWedgeChannel.Location = New System.Drawing.Point(7, 317)
        Me.btnOpenWedgeChannel.Name = "btnOpenWedgeChannel"
        Me.btnOpenWedgeChannel.Size = New System.Drawing.Size(150, 150)
        Me.btnOpenWedgeChannel.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.btnOpenWedgeChannel, "Capillary channel (P Marlow)")
        Me.btnOpenWedgeChannel.UseVisualStyleBackColor = False
        '
        'btnGraduatedCylinder
        '
        Me.btnGraduatedCylinder.BackColor = System.Drawing.SystemColors.Window
        Me.btnGraduatedCylinder.BackgroundImage = CType(resources.GetObject("btnGraduatedCylinder.BackgroundImage"), System.Drawing.Image)
        Me.btnGraduatedCylinder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnGraduatedCylinder.Location = New System.Drawing.Point(319, 475)
        Me.btnGraduatedCylinder.Name = "btnGraduatedCylinder"
        Me.btnGraduatedCylinder.Size = New System.Drawing.Size(150, 150)
        Me.btnGraduatedCylinder.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.btnGraduatedCylinder, "Graduated Cylinder of Tear Drop Section with A Vane")
        Me.btnGraduatedCylinder.UseVisualStyleBackColor = False
        Me.btnGraduatedCylinder.Visible = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.SystemColors.Window
        Me.Button5.BackgroundImage = CType(resources.GetObject("Button5.BackgroundImage"), System.Drawing.Image)
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button5.Location = New System.Drawing.Point(475, 162)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(150, 150)
        Me.Button5.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.Button5, "Waffle unit")
        Me.Button5.UseVisualStyleBackColor = False
        '
        'btnBubbleTriangFeature
        '
        Me.btnBubbleTriangFeature.BackColor = System.Drawing.SystemColors.Window
        Me.btnBubbleTriangFeature.BackgroundImage = CType(resources.GetObject("btnBubbleTriangFeature.BackgroundImage"), System.Drawing.Image)
        Me.btnBubbleTriangFeature.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBubbleTriangFeature.Location = New System.Drawing.Point(631, 6)
        Me.btnBubbleTriangFeature.Name = "btnBubbleTriangFeature"
        Me.btnBubbleTriangFeature.Size = New System.Drawing.Size(150, 150)
        Me.btnBubbleTriangFeature.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.btnBubbleTriangFeature, "Drop in features")
        Me.btnBubbleTriangFeature.UseVisualStyleBackColor = False
        '
        'btnCylWVane
        '
        Me.btnCylWVane.BackgroundImage = CType(resources.GetObject("btnCylWVane.BackgroundImage"), System.Drawing.Image)
        Me.btnCylWVane.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCylWVane.Location = New System.Drawing.Point(475, 318)
        Me.btnCylWVane.Name = "btnCylWVane"
        Me.btnCylWVane.Size = New System.Drawing.Size(150, 150)
        Me.btnCylWVane.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.btnCylWVane, "Z-Cylindrical container")
        Me.btnCylWVane.UseVisualStyleBackColor = True
        Me.btnCylWVane.Visible = False
        '
        'btnDropChannel
        '
        Me.btnDropChannel.BackColor = System.Drawing.SystemColors.Window
        Me.btnDropChannel.BackgroundImage = CType(resources.GetObject("btnDropChannel.BackgroundImage"), System.Drawing.Image)
        Me.btnDropChannel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnDropChannel.Location = New System.Drawing.Point(475, 6)
        Me.btnDropChannel.Name = "btnDropChannel"
        Me.btnDropChannel.Size = New System.Drawing.Size(150, 150)
        Me.btnDropChannel.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.btnDropChannel, "Bubble at a junction")
        Me.btnDropChannel.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.Window
        Me.Button3.BackgroundImage = CType(resources.GetObject("Button3.BackgroundImage"), System.Drawing.Image)
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button3.Location = New System.Drawing.Point(162, 161)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(150, 150)
        Me.Button3.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.Button3, "Cone")
        Me.Button3.UseVisualStyleBackColor = False
        '
        'btnDrops
        '
        Me.btnDrops.BackColor = System.Drawing.SystemColors.Window
        Me.btnDrops.BackgroundImage = CType(resources.GetObject("btnDrops.BackgroundImage"), System.Drawing.Image)
        Me.btnDrops.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnDrops.Location = New System.Drawing.Point(6, 162)
        Me.btnDrops.Name = "btnDrops"
        Me.btnDrops.Size = New System.Drawing.Size(150, 150)
        Me.btnDrops.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.btnDrops, "Wall-bound drops")
        Me.btnDrops.UseVisualStyleBackColor = False
        '
        'btnBubbleInWedge
        '
        Me.btnBubbleInWedge.BackgroundImage = CType(resources.GetObject("btnBubbleInWedge.BackgroundImage"), System.Drawing.Image)
        Me.btnBubbleInWedge.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBubbleInWedge.Location = New System.Drawing.Point(631, 162)
        Me.btnBubbleInWedge.Name = "btnBubbleInWedge"
        Me.btnBubbleInWedge.Size = New System.Drawing.Size(150, 150)
        Me.btnBubbleInWedge.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btnBubbleInWedge, "Bubble in wedge (D Fenwick)")
        Me.btnBubbleInWedge.UseVisualStyleBackColor = True
        '
        'btnNPrism
        '
        Me.btnNPrism.Image = CType(resources.GetObject("btnNPrism.Image"), System.Drawing.Image)
        Me.btnNPrism.Location = New System.Drawing.Point(319, 317)
        Me.btnNPrism.Name = "btnNPrism"
        Me.btnNPrism.Size = New System.Drawing.Size(150, 150)
        Me.btnNPrism.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.btnNPrism, "NPrism container")
        Me.btnNPrism.UseVisualStyleBackColor = True
        Me.btnNPrism.Visible = False
        '
        'btnSurfaceInCones
        '
        Me.btnSurfaceInCones.BackColor = System.Drawing.SystemColors.Window
        Me.btnSurfaceInCones.BackgroundImage = CType(resources.GetObject("btnSurfaceInCones.BackgroundImage"), System.Drawing.Image)
        Me.btnSurfaceInCones.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSurfaceInCones.Location = New System.Drawing.Point(319, 161)
        Me.btnSurfaceInCones.Name = "btnSurfaceInCones"
        Me.btnSurfaceInCones.Size = New System.Drawing.Size(150, 150)
        Me.btnSurfaceInCones.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.btnSurfaceInCones, "Liquid in a cone section")
        Me.btnSurfaceInCones.UseVisualStyleBackColor = False
        '
        'btnCCC
        '
        Me.btnCCC.BackColor = System.Drawing.SystemColors.Window
        Me.btnCCC.BackgroundImage = CType(resources.GetObject("btnCCC.BackgroundImage"), System.Drawing.Image)
        Me.btnCCC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCCC.Location = New System.Drawing.Point(163, 6)
        Me.btnCCC.Name = "btnCCC"
        Me.btnCCC.Size = New System.Drawing.Size(150, 150)
        Me.btnCCC.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.btnCCC, "Conjoined circular cylinders")
        Me.btnCCC.UseVisualStyleBackColor = False
        '
        'btnVPR
        '
        Me.btnVPR.BackColor = System.Drawing.SystemColors.Window
        Me.btnVPR.BackgroundImage = CType(resources.GetObject("btnVPR.BackgroundImage"), System.Drawing.Image)
        Me.btnVPR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnVPR.Location = New System.Drawing.Point(318, 6)
        Me.btnVPR.Name = "btnVPR"
        Me.btnVPR.Size = New System.Drawing.Size(150, 150)
        Me.btnVPR.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.btnVPR, "Vane partitioned rectangular cylinder")
        Me.btnVPR.UseVisualStyleBackColor = False
        '
        'btnTetrahedron
        '
        Me.btnTetrahedron.BackColor = System.Drawing.SystemColors.Window
        Me.btnTetrahedron.BackgroundImage = CType(resources.GetObject("btnTetrahedron.BackgroundImage"), System.Drawing.Image)
        Me.btnTetrahedron.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnTetrahedron.Location = New System.Drawing.Point(7, 6)
        Me.btnTetrahedron.Name = "btnTetrahedron"
        Me.btnTetrahedron.Size = New System.Drawing.Size(150, 150)
        Me.btnTetrahedron.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.btnTetrahedron, "Tetrahedron")
        Me.btnTetrahedron.UseVisualStyleBackColor = False
        '
        'btnOpenStar
        '
        Me.btnOpenStar.BackColor = System.Drawing.SystemColors.Window
        Me.btnOpenStar.BackgroundImage = CType(resources.GetObject("btnOpenStar.BackgroundImage"), System.Drawing.Image)
        Me.btnOpenStar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnOpenStar.Location = New System.Drawing.Point(163, 318)
        Me.btnOpenStar.Name = "btnOpenStar"
        Me.btnOpenStar.Size = New System.Drawing.Size(150, 150)
        Me.btnOpenStar.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.btnOpenStar, "Drop in open stars")
        Me.btnOpenStar.UseVisualStyleBackColor = False
        '
        'btnStringFlower
        '
        Me.btnStringFlower.BackColor = System.Drawing.SystemColors.Window
        Me.btnStringFlower.BackgroundImage = CType(resources.GetObject("btnStringFlower.BackgroundImage"), System.Drawing.Image)
        Me.btnStringFlower.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnStringFlower.Location = New System.Drawing.Point(633, 162)
        Me.btnStringFlower.Name = "btnStringFlower"
        Me.btnStringFlower.Size = New System.Drawing.Size(150, 150)
        Me.btnStringFlower.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.btnStringFlower, "10 and 1 bubbles (string model)")
        Me.btnStringFlower.UseVisualStyleBackColor = False
        '
        'btn2bubbles
        '
        Me.btn2bubbles.BackColor = System.Drawing.SystemColors.Window
        Me.btn2bubbles.BackgroundImage = CType(resources.GetObject("btn2bubbles.BackgroundImage"), System.Drawing.Image)
        Me.btn2bubbles.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn2bubbles.Location = New System.Drawing.Point(319, 6)
        Me.btn2bubbles.Name = "btn2bubbles"
        Me.btn2bubbles.Size = New System.Drawing.Size(150, 150)
        Me.btn2bubbles.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.btn2bubbles, "2 bubbles")
        Me.btn2bubbles.UseVisualStyleBackColor = False
        '
        'btnTankBaseExposed
        '
        Me.btnTankBaseExposed.BackColor = System.Drawing.SystemColors.Window
        Me.btnTankBaseExposed.BackgroundImage = CType(resources.GetObject("btnTankBaseExposed.BackgroundImage"), System.Drawing.Image)
        Me.btnTankBaseExposed.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnTankBaseExposed.Location = New System.Drawing.Point(475, 162)
        Me.btnTankBaseExposed.Name = "btnTankBaseExposed"
        Me.btnTankBaseExposed.Size = New System.Drawing.Size(150, 150)
        Me.btnTankBaseExposed.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.btnTankBaseExposed, "Tank with partially wetted base")
        Me.btnTankBaseExposed.UseVisualStyleBackColor = False
        '
        'btnBridge
        '
        Me.btnBridge.BackColor = System.Drawing.SystemColors.Window
        Me.btnBridge.BackgroundImage = CType(resources.GetObject("btnBridge.BackgroundImage"), System.Drawing.Image)
        Me.btnBridge.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBridge.Location = New System.Drawing.Point(6, 162)
        Me.btnBridge.Name = "btnBridge"
        Me.btnBridge.Size = New System.Drawing.Size(150, 150)
        Me.btnBridge.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.btnBridge, "Bridge")
        Me.btnBridge.UseVisualStyleBackColor = False
        '
        'btn4n2bubbles
        '
        Me.btn4n2bubbles.BackColor = System.Drawing.SystemColors.Window
        Me.btn4n2bubbles.BackgroundImage = CType(resources.GetObject("btn4n2bubbles.BackgroundImage"), System.Drawing.Image)
        Me.btn4n2bubbles.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn4n2bubbles.Location = New System.Drawing.Point(631, 6)
        Me.btn4n2bubbles.Name = "btn4n2bubbles"
        Me.btn4n2bubbles.Size = New System.Drawing.Size(150, 150)
        Me.btn4n2bubbles.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.btn4n2bubbles, "4 and 2 bubbles")
        Me.btn4n2bubbles.UseVisualStyleBackColor = False
        '
        'btn3n2bubbles
        '
        Me.btn3n2bubbles.BackColor = System.Drawing.SystemColors.Window
        Me.btn3n2bubbles.BackgroundImage = CType(resources.GetObject("btn3n2bubbles.BackgroundImage"), System.Drawing.Image)
        Me.btn3n2bubbles.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn3n2bubbles.Location = New System.Drawing.Point(475, 6)
        Me.btn3n2bubbles.Name = "btn3n2bubbles"
        Me.btn3n2bubbles.Size = New System.Drawing.Size(150, 150)
        Me.btn3n2bubbles.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.btn3n2bubbles, "3 and 2 bubbles")
        Me.btn3n2bubbles.UseVisualStyleBackColor = False
        '
        'btnCatenoid
        '
        Me.btnCatenoid.BackColor = System.Drawing.SystemColors.Window
        Me.btnCatenoid.BackgroundImage = CType(resources.GetObject("btnCatenoid.BackgroundImage"), System.Drawing.Image)
        Me.btnCatenoid.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCatenoid.Location = New System.Drawing.Point(162, 6)
        Me.btnCatenoid.Name = "btnCatenoid"
        Me.btnCatenoid.Size = New System.Drawing.Size(150, 150)
        Me.btnCatenoid.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.btnCatenoid, "Catenoid")
        Me.btnCatenoid.UseVisualStyleBackColor = False
        '
        'btnRingBlob
        '
        Me.btnRingBlob.BackColor = System.Drawing.SystemColors.Window
        Me.btnRingBlob.BackgroundImage = CType(resources.GetObject("btnRingBlob.BackgroundImage"), System.Drawing.Image)
        Me.btnRingBlob.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRingBlob.Location = New System.Drawing.Point(318, 162)
        Me.btnRingBlob.Name = "btnRingBlob"
        Me.btnRingBlob.Size = New System.Drawing.Size(150, 150)
        Me.btnRingBlob.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.btnRingBlob, "Ring blob")
        Me.btnRingBlob.UseVisualStyleBackColor = False
        '
        'btnCurvedCapillary
        '
        Me.btnCurvedCapillary.BackColor = System.Drawing.SystemColors.Window
        Me.btnCurvedCapillary.BackgroundImage = CType(resources.GetObject("btnCurvedCapillary.BackgroundImage"), System.Drawing.Image)
        Me.btnCurvedCapillary.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCurvedCapillary.Location = New System.Drawing.Point(162, 162)
        Me.btnCurvedCapillary.Name = "btnCurvedCapillary"
        Me.btnCurvedCapillary.Size = New System.Drawing.Size(150, 150)
        Me.btnCurvedCapillary.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.btnCurvedCapillary, "Curved capillary tube")
        Me.btnCurvedCapillary.UseVisualStyleBackColor = False
        '
        'btnQuad
        '
        Me.btnQuad.BackgroundImage = CType(resources.GetObject("btnQuad.BackgroundImage"), System.Drawing.Image)
        Me.btnQuad.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnQuad.Location = New System.Drawing.Point(6, 6)
        Me.btnQuad.Name = "btnQuad"
        Me.btnQuad.Size = New System.Drawing.Size(150, 150)
        Me.btnQuad.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.btnQuad, "Skew quadrilateral")
        Me.btnQuad.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(797, 579)
        Me.TabControl1.TabIndex = 20
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnChannelNet)
        Me.TabPage1.Controls.Add(Me.btnCylWVane)
        Me.TabPage1.Controls.Add(Me.btnCylinderWVanes)
        Me.TabPage1.Controls.Add(Me.btnNPrism)
        Me.TabPage1.Controls.Add(Me.btnOpenWedgeChannel)
        Me.TabPage1.Controls.Add(Me.btnGraduatedCylinder)
        Me.TabPage1.Controls.Add(Me.Button5)
        Me.TabPage1.Controls.Add(Me.btnBubbleTriangFeature)
        Me.TabPage1.Controls.Add(Me.btnDropChannel)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.btnDrops)
        Me.TabPage1.Controls.Add(Me.btnBubbleInWedge)
        Me.TabPage1.Controls.Add(Me.btnSurfaceInCones)
        Me.TabPage1.Controls.Add(Me.btnCCC)
        Me.TabPage1.Controls.Add(Me.btnVPR)
        Me.TabPage1.Controls.Add(Me.btnTetrahedron)
        Me.TabPage1.Controls.Add(Me.btnOpenStar)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(789, 553)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnStringFlower)
        Me.TabPage2.Controls.Add(Me.btn2bubbles)
        Me.TabPage2.Controls.Add(Me.btnTankBaseExposed)
        Me.TabPage2.Controls.Add(Me.btnBridge)
        Me.TabPage2.Controls.Add(Me.btn4n2bubbles)
        Me.TabPage2.Controls.Add(Me.btn3n2bubbles)
        Me.TabPage2.Controls.Add(Me.btnCatenoid)
        Me.TabPage2.Controls.Add(Me.btnRingBlob)
        Me.TabPage2.Controls.Add(Me.btnCurvedCapillary)
        Me.TabPage2.Controls.Add(Me.btnQuad)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(789, 553)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "K Drametor"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(789, 553)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Plug-ins"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'frmPrebGeoms
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(821, 507)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(18, 256)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrebGeoms"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Predefined Geometries"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnNPrism As System.Windows.Forms.Button
    Friend WithEvents btnBubbleInWedge As System.Windows.Forms.Button
    Friend WithEvents btnCylWVane As System.Windows.Forms.Button
    Friend WithEvents btnCCC As System.Windows.Forms.Button
    Friend WithEvents btnVPR As System.Windows.Forms.Button
    Friend WithEvents btnDrops As System.Windows.Forms.Button
    Friend WithEvents btnOpenStar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnDropChannel As System.Windows.Forms.Button
    Friend WithEvents btnBubbleTriangFeature As System.Windows.Forms.Button
    Friend WithEvents btnSurfaceInCones As System.Windows.Forms.Button
    Friend WithEvents btnTetrahedron As System.Windows.Forms.Button
    Friend WithEvents btnCurvedCapillary As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btnRingBlob As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents btnOpenWedgeChannel As System.Windows.Forms.Button
    Friend WithEvents btnGraduatedCylinder As System.Windows.Forms.Button
    Friend WithEvents btnCylinderWVanes As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnQuad As System.Windows.Forms.Button
    Friend WithEvents btnCatenoid As System.Windows.Forms.Button
    Friend WithEvents btn4n2bubbles As System.Windows.Forms.Button
    Friend WithEvents btn3n2bubbles As System.Windows.Forms.Button
    Friend WithEvents btnBridge As System.Windows.Forms.Button
    Friend WithEvents btn2bubbles As System.Windows.Forms.Button
    Friend WithEvents btnTankBaseExposed As System.Windows.Forms.Button
    Friend WithEvents btnStringFlower As System.Windows.Forms.Button
    Friend WithEvents btnChannelNet As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
End Class
