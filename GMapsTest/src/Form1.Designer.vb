<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.bCallGMaps = New System.Windows.Forms.Button()
        Me.xLat = New System.Windows.Forms.TextBox()
        Me.xLng = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xName = New System.Windows.Forms.TextBox()
        Me.xAddress = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.xPCode = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.xCity = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.xRegion = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.xCountry = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.xRetStat = New System.Windows.Forms.Label()
        Me.xRetAccu = New System.Windows.Forms.Label()
        Me.xRetAddr = New System.Windows.Forms.Label()
        Me.bSimpleAddr2Coord = New System.Windows.Forms.Button()
        Me.xRetLat = New System.Windows.Forms.Label()
        Me.xRetLng = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.bCulture = New System.Windows.Forms.Button()
        Me.bSimpleCoord2Addr = New System.Windows.Forms.Button()
        Me.bDefineMyPlace = New System.Windows.Forms.Button()
        Me.bDefinePlace2 = New System.Windows.Forms.Button()
        Me.LDef1 = New System.Windows.Forms.Label()
        Me.LDef2 = New System.Windows.Forms.Label()
        Me.LDef3 = New System.Windows.Forms.Label()
        Me.bAddWayPoint = New System.Windows.Forms.Button()
        Me.bClear = New System.Windows.Forms.Button()
        Me.gbItems = New System.Windows.Forms.GroupBox()
        Me.rbData5 = New System.Windows.Forms.RadioButton()
        Me.rbData4 = New System.Windows.Forms.RadioButton()
        Me.rbData3 = New System.Windows.Forms.RadioButton()
        Me.rbData2 = New System.Windows.Forms.RadioButton()
        Me.rbData1 = New System.Windows.Forms.RadioButton()
        Me.L1 = New System.Windows.Forms.Label()
        Me.L2 = New System.Windows.Forms.Label()
        Me.L3 = New System.Windows.Forms.Label()
        Me.tMyPlace = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tPlace2 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GMaps1 = New GMaps.GMaps()
        Me.gbItems.SuspendLayout()
        Me.SuspendLayout()
        '
        'bCallGMaps
        '
        Me.bCallGMaps.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.bCallGMaps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bCallGMaps.ForeColor = System.Drawing.Color.Navy
        Me.bCallGMaps.Location = New System.Drawing.Point(430, 410)
        Me.bCallGMaps.Name = "bCallGMaps"
        Me.bCallGMaps.Size = New System.Drawing.Size(148, 32)
        Me.bCallGMaps.TabIndex = 22
        Me.bCallGMaps.Text = "Call GoogleMaps"
        Me.bCallGMaps.UseVisualStyleBackColor = False
        '
        'xLat
        '
        Me.xLat.Location = New System.Drawing.Point(98, 268)
        Me.xLat.Name = "xLat"
        Me.xLat.Size = New System.Drawing.Size(122, 20)
        Me.xLat.TabIndex = 6
        '
        'xLng
        '
        Me.xLng.Location = New System.Drawing.Point(98, 294)
        Me.xLng.Name = "xLng"
        Me.xLng.Size = New System.Drawing.Size(122, 20)
        Me.xLng.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(-1, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 20)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'xName
        '
        Me.xName.Location = New System.Drawing.Point(98, 93)
        Me.xName.Name = "xName"
        Me.xName.Size = New System.Drawing.Size(321, 20)
        Me.xName.TabIndex = 0
        '
        'xAddress
        '
        Me.xAddress.Location = New System.Drawing.Point(98, 119)
        Me.xAddress.Name = "xAddress"
        Me.xAddress.Size = New System.Drawing.Size(321, 20)
        Me.xAddress.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(-1, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 20)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Address:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'xPCode
        '
        Me.xPCode.Location = New System.Drawing.Point(98, 145)
        Me.xPCode.Name = "xPCode"
        Me.xPCode.Size = New System.Drawing.Size(321, 20)
        Me.xPCode.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(2, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "ZIP/Postal Code:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'xCity
        '
        Me.xCity.Location = New System.Drawing.Point(98, 171)
        Me.xCity.Name = "xCity"
        Me.xCity.Size = New System.Drawing.Size(321, 20)
        Me.xCity.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(-1, 170)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 20)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "City:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'xRegion
        '
        Me.xRegion.Location = New System.Drawing.Point(98, 197)
        Me.xRegion.Name = "xRegion"
        Me.xRegion.Size = New System.Drawing.Size(321, 20)
        Me.xRegion.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(-1, 196)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 20)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "State/Region:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'xCountry
        '
        Me.xCountry.Location = New System.Drawing.Point(98, 223)
        Me.xCountry.Name = "xCountry"
        Me.xCountry.Size = New System.Drawing.Size(321, 20)
        Me.xCountry.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(-1, 222)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 20)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Country:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(-1, 268)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(93, 20)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Latitude:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(-1, 293)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 20)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Longitude:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(7, 395)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 48)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Return Address:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Marker" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Description)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(-1, 336)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(93, 20)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Status:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(-1, 362)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(93, 20)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Accuracy:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'xRetStat
        '
        Me.xRetStat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.xRetStat.Location = New System.Drawing.Point(98, 337)
        Me.xRetStat.Name = "xRetStat"
        Me.xRetStat.Size = New System.Drawing.Size(321, 20)
        Me.xRetStat.TabIndex = 24
        Me.xRetStat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'xRetAccu
        '
        Me.xRetAccu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.xRetAccu.Location = New System.Drawing.Point(98, 362)
        Me.xRetAccu.Name = "xRetAccu"
        Me.xRetAccu.Size = New System.Drawing.Size(321, 20)
        Me.xRetAccu.TabIndex = 25
        Me.xRetAccu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'xRetAddr
        '
        Me.xRetAddr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.xRetAddr.Location = New System.Drawing.Point(98, 388)
        Me.xRetAddr.Name = "xRetAddr"
        Me.xRetAddr.Size = New System.Drawing.Size(321, 55)
        Me.xRetAddr.TabIndex = 26
        Me.xRetAddr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bSimpleAddr2Coord
        '
        Me.bSimpleAddr2Coord.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bSimpleAddr2Coord.Location = New System.Drawing.Point(430, 92)
        Me.bSimpleAddr2Coord.Name = "bSimpleAddr2Coord"
        Me.bSimpleAddr2Coord.Size = New System.Drawing.Size(148, 37)
        Me.bSimpleAddr2Coord.TabIndex = 12
        Me.bSimpleAddr2Coord.Text = "Simple GeoCoding" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Address → Coordinates"
        Me.bSimpleAddr2Coord.UseVisualStyleBackColor = False
        '
        'xRetLat
        '
        Me.xRetLat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.xRetLat.Location = New System.Drawing.Point(297, 268)
        Me.xRetLat.Name = "xRetLat"
        Me.xRetLat.Size = New System.Drawing.Size(122, 20)
        Me.xRetLat.TabIndex = 28
        Me.xRetLat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'xRetLng
        '
        Me.xRetLng.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.xRetLng.Location = New System.Drawing.Point(297, 293)
        Me.xRetLng.Name = "xRetLng"
        Me.xRetLng.Size = New System.Drawing.Size(122, 20)
        Me.xRetLng.TabIndex = 29
        Me.xRetLng.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(257, 279)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 20)
        Me.Label17.TabIndex = 30
        Me.Label17.Text = "(Ret)"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bCulture
        '
        Me.bCulture.Location = New System.Drawing.Point(98, 25)
        Me.bCulture.Name = "bCulture"
        Me.bCulture.Size = New System.Drawing.Size(101, 24)
        Me.bCulture.TabIndex = 10
        Me.bCulture.Text = "Current Culture ?"
        Me.bCulture.UseVisualStyleBackColor = True
        '
        'bSimpleCoord2Addr
        '
        Me.bSimpleCoord2Addr.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bSimpleCoord2Addr.Location = New System.Drawing.Point(430, 135)
        Me.bSimpleCoord2Addr.Name = "bSimpleCoord2Addr"
        Me.bSimpleCoord2Addr.Size = New System.Drawing.Size(148, 37)
        Me.bSimpleCoord2Addr.TabIndex = 13
        Me.bSimpleCoord2Addr.Text = "Simple GeoReverse" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Coordinates → Address"
        Me.bSimpleCoord2Addr.UseVisualStyleBackColor = False
        '
        'bDefineMyPlace
        '
        Me.bDefineMyPlace.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.bDefineMyPlace.Location = New System.Drawing.Point(430, 305)
        Me.bDefineMyPlace.Name = "bDefineMyPlace"
        Me.bDefineMyPlace.Size = New System.Drawing.Size(148, 27)
        Me.bDefineMyPlace.TabIndex = 19
        Me.bDefineMyPlace.Text = "Define 'My Place'"
        Me.bDefineMyPlace.UseVisualStyleBackColor = False
        '
        'bDefinePlace2
        '
        Me.bDefinePlace2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.bDefinePlace2.Location = New System.Drawing.Point(430, 338)
        Me.bDefinePlace2.Name = "bDefinePlace2"
        Me.bDefinePlace2.Size = New System.Drawing.Size(148, 27)
        Me.bDefinePlace2.TabIndex = 20
        Me.bDefinePlace2.Text = "Define 'Place2'"
        Me.bDefinePlace2.UseVisualStyleBackColor = False
        '
        'LDef1
        '
        Me.LDef1.AutoSize = True
        Me.LDef1.Font = New System.Drawing.Font("Wingdings", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LDef1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LDef1.Location = New System.Drawing.Point(486, 22)
        Me.LDef1.Name = "LDef1"
        Me.LDef1.Size = New System.Drawing.Size(27, 21)
        Me.LDef1.TabIndex = 42
        Me.LDef1.Text = "o"
        '
        'LDef2
        '
        Me.LDef2.AutoSize = True
        Me.LDef2.Font = New System.Drawing.Font("Wingdings", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LDef2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LDef2.Location = New System.Drawing.Point(486, 44)
        Me.LDef2.Name = "LDef2"
        Me.LDef2.Size = New System.Drawing.Size(27, 21)
        Me.LDef2.TabIndex = 43
        Me.LDef2.Text = "o"
        '
        'LDef3
        '
        Me.LDef3.AutoSize = True
        Me.LDef3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LDef3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LDef3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LDef3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LDef3.Location = New System.Drawing.Point(491, 69)
        Me.LDef3.Name = "LDef3"
        Me.LDef3.Size = New System.Drawing.Size(16, 15)
        Me.LDef3.TabIndex = 48
        Me.LDef3.Text = "0"
        Me.LDef3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'bAddWayPoint
        '
        Me.bAddWayPoint.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.bAddWayPoint.Location = New System.Drawing.Point(430, 371)
        Me.bAddWayPoint.Name = "bAddWayPoint"
        Me.bAddWayPoint.Size = New System.Drawing.Size(148, 27)
        Me.bAddWayPoint.TabIndex = 21
        Me.bAddWayPoint.Text = "Add a WayPoint"
        Me.bAddWayPoint.UseVisualStyleBackColor = False
        '
        'bClear
        '
        Me.bClear.Location = New System.Drawing.Point(98, 64)
        Me.bClear.Name = "bClear"
        Me.bClear.Size = New System.Drawing.Size(101, 25)
        Me.bClear.TabIndex = 11
        Me.bClear.Text = "Clear Boxes"
        Me.bClear.UseVisualStyleBackColor = True
        '
        'gbItems
        '
        Me.gbItems.Controls.Add(Me.rbData5)
        Me.gbItems.Controls.Add(Me.rbData4)
        Me.gbItems.Controls.Add(Me.rbData3)
        Me.gbItems.Controls.Add(Me.rbData2)
        Me.gbItems.Controls.Add(Me.rbData1)
        Me.gbItems.Location = New System.Drawing.Point(430, 186)
        Me.gbItems.Name = "gbItems"
        Me.gbItems.Size = New System.Drawing.Size(148, 113)
        Me.gbItems.TabIndex = 51
        Me.gbItems.TabStop = False
        Me.gbItems.Text = "Predefined items"
        '
        'rbData5
        '
        Me.rbData5.AutoSize = True
        Me.rbData5.Location = New System.Drawing.Point(15, 87)
        Me.rbData5.Name = "rbData5"
        Me.rbData5.Size = New System.Drawing.Size(75, 17)
        Me.rbData5.TabIndex = 18
        Me.rbData5.TabStop = True
        Me.rbData5.Text = "Monument"
        Me.rbData5.UseVisualStyleBackColor = True
        '
        'rbData4
        '
        Me.rbData4.AutoSize = True
        Me.rbData4.Location = New System.Drawing.Point(15, 70)
        Me.rbData4.Name = "rbData4"
        Me.rbData4.Size = New System.Drawing.Size(50, 17)
        Me.rbData4.TabIndex = 17
        Me.rbData4.TabStop = True
        Me.rbData4.Text = "Store"
        Me.rbData4.UseVisualStyleBackColor = True
        '
        'rbData3
        '
        Me.rbData3.AutoSize = True
        Me.rbData3.Location = New System.Drawing.Point(15, 53)
        Me.rbData3.Name = "rbData3"
        Me.rbData3.Size = New System.Drawing.Size(71, 17)
        Me.rbData3.TabIndex = 16
        Me.rbData3.TabStop = True
        Me.rbData3.Text = "University"
        Me.rbData3.UseVisualStyleBackColor = True
        '
        'rbData2
        '
        Me.rbData2.AutoSize = True
        Me.rbData2.Location = New System.Drawing.Point(15, 36)
        Me.rbData2.Name = "rbData2"
        Me.rbData2.Size = New System.Drawing.Size(51, 17)
        Me.rbData2.TabIndex = 15
        Me.rbData2.TabStop = True
        Me.rbData2.Text = "Client"
        Me.rbData2.UseVisualStyleBackColor = True
        '
        'rbData1
        '
        Me.rbData1.AutoSize = True
        Me.rbData1.Location = New System.Drawing.Point(15, 19)
        Me.rbData1.Name = "rbData1"
        Me.rbData1.Size = New System.Drawing.Size(86, 17)
        Me.rbData1.TabIndex = 14
        Me.rbData1.TabStop = True
        Me.rbData1.Text = "My Company"
        Me.rbData1.UseVisualStyleBackColor = True
        '
        'L1
        '
        Me.L1.AutoSize = True
        Me.L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.L1.Location = New System.Drawing.Point(304, 25)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(63, 13)
        Me.L1.TabIndex = 52
        Me.L1.Text = "My Place:"
        Me.L1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'L2
        '
        Me.L2.AutoSize = True
        Me.L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.L2.Location = New System.Drawing.Point(295, 47)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(72, 13)
        Me.L2.TabIndex = 53
        Me.L2.Text = "2nd. Place:"
        Me.L2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'L3
        '
        Me.L3.AutoSize = True
        Me.L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.L3.Location = New System.Drawing.Point(288, 69)
        Me.L3.Name = "L3"
        Me.L3.Size = New System.Drawing.Size(79, 13)
        Me.L3.TabIndex = 54
        Me.L3.Text = "WayPoint(s):"
        '
        'tMyPlace
        '
        Me.tMyPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tMyPlace.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tMyPlace.Location = New System.Drawing.Point(369, 22)
        Me.tMyPlace.Name = "tMyPlace"
        Me.tMyPlace.Size = New System.Drawing.Size(98, 20)
        Me.tMyPlace.TabIndex = 8
        Me.tMyPlace.Text = "MyPlace"
        Me.tMyPlace.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(399, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(26, 13)
        Me.Label12.TabIndex = 56
        Me.Label12.Text = "Tag"
        '
        'tPlace2
        '
        Me.tPlace2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tPlace2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tPlace2.Location = New System.Drawing.Point(369, 44)
        Me.tPlace2.Name = "tPlace2"
        Me.tPlace2.Size = New System.Drawing.Size(98, 20)
        Me.tPlace2.TabIndex = 9
        Me.tPlace2.Text = "Place2"
        Me.tPlace2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(476, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 13)
        Me.Label13.TabIndex = 58
        Me.Label13.Text = "Defined?"
        '
        'GMaps1
        '
        Me.GMaps1.Location = New System.Drawing.Point(0, 0)
        Me.GMaps1.Name = "GMaps1"
        Me.GMaps1.Size = New System.Drawing.Size(201, 34)
        Me.GMaps1.TabIndex = 0
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 462)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.tPlace2)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.tMyPlace)
        Me.Controls.Add(Me.L3)
        Me.Controls.Add(Me.L2)
        Me.Controls.Add(Me.L1)
        Me.Controls.Add(Me.gbItems)
        Me.Controls.Add(Me.bClear)
        Me.Controls.Add(Me.bAddWayPoint)
        Me.Controls.Add(Me.LDef3)
        Me.Controls.Add(Me.LDef2)
        Me.Controls.Add(Me.LDef1)
        Me.Controls.Add(Me.bDefinePlace2)
        Me.Controls.Add(Me.bDefineMyPlace)
        Me.Controls.Add(Me.bSimpleCoord2Addr)
        Me.Controls.Add(Me.bCulture)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.xRetLng)
        Me.Controls.Add(Me.xRetLat)
        Me.Controls.Add(Me.bSimpleAddr2Coord)
        Me.Controls.Add(Me.xRetAddr)
        Me.Controls.Add(Me.xRetAccu)
        Me.Controls.Add(Me.xRetStat)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.xCountry)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.xRegion)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.xCity)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.xPCode)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.xAddress)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.xName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.xLng)
        Me.Controls.Add(Me.xLat)
        Me.Controls.Add(Me.bCallGMaps)
        Me.Controls.Add(Me.GMaps1)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.gbItems.ResumeLayout(False)
        Me.gbItems.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GMaps1 As GMaps.GMaps
    Friend WithEvents bCallGMaps As System.Windows.Forms.Button
    Friend WithEvents xLat As System.Windows.Forms.TextBox
    Friend WithEvents xLng As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents xName As System.Windows.Forms.TextBox
    Friend WithEvents xAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents xPCode As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents xCity As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents xRegion As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents xCountry As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents xRetStat As System.Windows.Forms.Label
    Friend WithEvents xRetAccu As System.Windows.Forms.Label
    Friend WithEvents xRetAddr As System.Windows.Forms.Label
    Friend WithEvents bSimpleAddr2Coord As System.Windows.Forms.Button
    Friend WithEvents xRetLat As System.Windows.Forms.Label
    Friend WithEvents xRetLng As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents bCulture As System.Windows.Forms.Button
    Friend WithEvents bSimpleCoord2Addr As System.Windows.Forms.Button
    Friend WithEvents bDefineMyPlace As System.Windows.Forms.Button
    Friend WithEvents bDefinePlace2 As System.Windows.Forms.Button
    Friend WithEvents LDef1 As System.Windows.Forms.Label
    Friend WithEvents LDef2 As System.Windows.Forms.Label
    Friend WithEvents LDef3 As System.Windows.Forms.Label
    Friend WithEvents bAddWayPoint As System.Windows.Forms.Button
    Friend WithEvents bClear As System.Windows.Forms.Button
    Friend WithEvents gbItems As System.Windows.Forms.GroupBox
    Friend WithEvents rbData5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbData4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbData3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbData2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbData1 As System.Windows.Forms.RadioButton
    Friend WithEvents L1 As System.Windows.Forms.Label
    Friend WithEvents L2 As System.Windows.Forms.Label
    Friend WithEvents L3 As System.Windows.Forms.Label
    Friend WithEvents tMyPlace As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tPlace2 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label

End Class
