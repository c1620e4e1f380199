Imports System.Globalization
Public Class GMaps

    #Region "Variables/Methods Declaration"
    '   Attributes
    'MyPlace/Place2 Names:
    Private _MyPlace As String = "MyPlace"
    Private _Place2 As String = "Place2"
    '
    Private Places(1, 3) As String '       1 - Defined Places, max 2 (MyPlace + Place2). Columns: xName, xLat, xLng, xRetA
    Private DefPlaces As Byte = 0 '        Total of Places defined ['1' for MyPlace only / '2' for Place2 only / '3' for Both]
    Private WayPts(7, 3) As String '       List of WayPoints - same format as above, but up to eight (1 -> 8)
    Private WP_Count As Integer = 0 '      Total of WayPts defined [1 -> 8]
    Private PlacesFromParent As Byte = 0 ' 1 - MyPlace was passed/defined by the Parent Form / 2 - Place2 was passed/definded by the Parent Form
    Private WP_FromParent As Byte = 0 '    Total of WayPts passed by the Parent Form
    Private ParentFlag As Byte = 1 '       1 - Can recive WayPts from Parent Form / 0 - Only from Local Define
    Private VisiblePanel As Byte = 1 '     Actual Visible Panel: 1 - pGM / 2 - pRT / 3 - pSV, PS: apenas para ajustes do VP no Gmaps.
    Private RouteBack As Boolean = False ' Last route searched was 'X2My'
    Private Loading As Boolean = True '    Variable to avoid events till fully loaded
    '
    Private Dec_Separator As Char = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
    '       Default Parent Form properties, updated on 'LoadGMaps...'
    Private Prev_WinState As FormWindowState
    Private Prev_CtrlBox As Boolean
    '       Default Center Coordenates
    Private Center_Lat As String = "38.7438882"
    Private Center_Lng As String = "-9.141795"
    '       Variable to Temp storage the last Lat/Lng when showing DMS coordinates...
    Private Bk_Lat As String
    Private Bk_Lng As String


    '       Properties (Set Only)
    Public WriteOnly Property MyPlace As String
        Set(value As String)
            _MyPlace = value ' altera o nome 'MyPlace'...
        End Set
    End Property
    Public WriteOnly Property Place2 As String
        Set(value As String)
            _Place2 = value ' altera o nome 'Place2'...
        End Set
    End Property

    '       Events
    Public Event GeoResults(ByVal Adjusted As Boolean, ByVal Type As Byte, ByVal IndexWP As Integer, ByVal Address As String, _
                                ByVal Latitude As String, ByVal Longitude As String, ByVal Accuracy As String)

    '       Methods

    Public Sub New()
        InitializeComponent()

    End Sub

    ' Clear - Call before LoadGMaps... if We pretend to Reset the Class 
    Public Sub Clear()
        DefPlaces = 0
        WP_Count = 0
        ' The parent totals are reset too, since LoadGMaps restores the counts from them; the
        ' parent may pass places and waypoints again.
        PlacesFromParent = 0 : WP_FromParent = 0 : ParentFlag = 1
        ReDim Places(1, 3)
        ReDim WayPts(7, 3)
    End Sub
    ' SetCenter - Call before LoadGMaps... to better set the View Port on Init
    Public Sub SetCenter(Optional ByVal FullAddr As String = "", Optional ByVal Lat As String = "", Optional ByVal Lng As String = "")
        Dim PrevCoord(5) As String
        PrevCoord(0) = "0"
        If Lat & Lng > "" Then
            If Lat = "" Then
                PrevCoord(0) = "5"
                ValErr("Missing Latitude")
            ElseIf Lng = "" Then
                PrevCoord(0) = "6"
                ValErr("Missing Longitude")
            Else
                PrevCoord = GeoCodeRev(True, , Lat, Lng)
            End If
        Else
            If FullAddr = "" Then
                PrevCoord(0) = "7"
                ValErr("Missing Address element(s)")
            Else
                PrevCoord = GeoCodeRev(False, FullAddr)
            End If
        End If
        If PrevCoord(0) = "0" Then
            ' Stored with '.' since these go straight to Init.
            Center_Lat = Str2DSDot(PrevCoord(4))
            Center_Lng = Str2DSDot(PrevCoord(5))
        Else
            MsgBox("Last error message was sent by SetCenter Method", MsgBoxStyle.Information, "INFO")
        End If
    End Sub

    Public Function LoadPlace(ByVal Type As Byte, Optional ByVal Name As String = "", Optional ByVal FullAddr As String = "", _
                                Optional ByVal Lat As String = "", Optional ByVal Lng As String = "") As Array
        ' Type: 1 - MyPlace
        '       2 - Place2
        '       0 - WayPoint
        'Returns Err as Item(0) -> Page for Type in a String Array
        'Only Allow to pass LAT + LNG or an Address (FullAddr must be a resume of ALL elements to Search address -> Address/City/Country/etc)
        Dim xName As String
        ' Codes set here: "1" illegal type, "2" duplicate name, "3" duplicate coordinates, "4"
        ' places not both defined, "8" eight waypoints already. Codes 5-7 and 9-12 come from
        ' GeoCodeRev.
        Dim PrevAddr(5) As String
        PrevAddr(0) = "0"
        If Type < 3 Then
            '       Validates...
            If Type = 0 Then
                ' Waypoints need both places defined (bits 1 and 2 set, value 3).
                If DefPlaces < 3 Then
                    PrevAddr(0) = "4"
                    ValErr(_MyPlace & " and " & _Place2 & " must be defined")
                    Return PrevAddr
                End If
                ' WayPts holds rows 0 to 7, so eight is the hard limit; EnableBx disables the
                ' waypoint button at the same count.
                If WP_Count = 8 Then
                    PrevAddr(0) = "8"
                    ValErr("Cannot define more than 8 WayPoints")
                    Return PrevAddr
                End If
            End If
            ' The name is checked before any lookup, so a duplicate name never queries the
            ' service.
            xName = VerifyName(Name)
            If xName = "" Then
                ' Coordinates win over the address when either Lat or Lng is given; a missing half
                ' then fails in GeoCodeRev with code 5 or 6.
                If Lat & Lng > "" Then
                    PrevAddr = GeoCodeRev(True, , Lat, Lng) ' <<< Success or Fail (with Error Message)
                Else
                    PrevAddr = GeoCodeRev(False, FullAddr) '  <<< Success or Fail (with Error Message)
                End If
                If PrevAddr(0) = "0" Then
                    ' Duplicate coordinates are matched as exact strings, as returned by the
                    ' service.
                    xName = VerifyLL(PrevAddr(4), PrevAddr(5))
                    If xName = "" Then
                        If Type = 0 Then
                            WayPts(WP_Count, 0) = Name
                            WayPts(WP_Count, 1) = PrevAddr(4) '  <<< =Lat, Returns in DS = "."
                            WayPts(WP_Count, 2) = PrevAddr(5) '  <<< =Lng, Returns in DS = "."
                            WayPts(WP_Count, 3) = PrevAddr(3)
                            WP_Count += 1
                            ' The parent total follows the count only while ParentFlag is 1;
                            ' LoadGMaps restores WP_Count from this value.
                            If ParentFlag = 1 Then WP_FromParent = WP_Count
                        Else
                            Places(Type - 1, 0) = Name
                            Places(Type - 1, 1) = PrevAddr(4) '  <<< =Lat, Returns in DS = "."
                            Places(Type - 1, 2) = PrevAddr(5) '  <<< =Lng, Returns in DS = "."
                            Places(Type - 1, 3) = PrevAddr(3)
                            ' DefPlaces is a bit set: Type 1 sets bit 1 and Type 2 sets bit 2, so
                            ' both give 3. Redefining a place already set leaves the value
                            ' unchanged.
                            DefPlaces = DefPlaces Or Type ' <<< add Places IDs...
                            ' ParentFlag becomes 0 once the user defines anything through the
                            ' buttons, so from then on only parent calls add to PlacesFromParent.
                            PlacesFromParent = PlacesFromParent Or (Type * ParentFlag)
                        End If
                        ' WP_Count was already incremented, so WP_Count - 1 is the new waypoint's
                        ' row; places report -1.
                        RaiseEvent GeoResults(False, Type, If(Type = 0, WP_Count - 1, -1), PrevAddr(3), PrevAddr(4), PrevAddr(5), PrevAddr(2))
                    Else
                        PrevAddr(0) = "3"
                        ValErr("Coordinates " & PrevAddr(4) & " / " & PrevAddr(5) & " already exist as " & xName)
                    End If
                End If
            Else
                PrevAddr(0) = "2"
                ValErr("Name '" & Name & "' already exist as " & xName)
            End If
        Else
            PrevAddr(0) = "1"
            ValErr("Illegal Type '" & Type.ToString & "'. Legal values are:" & _
                    vbCr & "0 - WayPoint" & vbCr & "1 - " & _MyPlace & vbCr & "2 - " & _Place2)
        End If
        Return PrevAddr
    End Function
    ' LoadGMaps - If a Clear was made, MUST Call LoadGMaps again, else all WayPoints will be lost...
    'Maximizes the parent form and hides its buttons for the GMaps session...
    Public Sub LoadGMaps()
        Dim i As Integer
        'Reset...
        pGM.Top = -1
        pRT.Top = -1
        pSV.Top = -1
        'Names
        BxAdjustP2.Text = "Adjust " & _Place2
        BxMy2X.Text = "Route " & _MyPlace & " -> " & _Place2
        BxX2My.Text = "Route " & _Place2 & " -> " & _MyPlace
        BxStView.Text = _Place2 & " StreetView"
        BxMyPlace.Text = "Define " & _MyPlace
        BxPlace2.Text = "Define " & _Place2
        'Set Control's Properties
        DefPlaces = PlacesFromParent
        WP_Count = WP_FromParent
        ' Parent settings are saved before being changed so bClose can restore them.
        Prev_CtrlBox = Me.ParentForm.ControlBox
        Prev_WinState = Me.ParentForm.WindowState
        Me.ParentForm.ControlBox = False
        Me.ParentForm.WindowState = FormWindowState.Maximized
        Me.Dock = DockStyle.Fill
        Me.BringToFront()
        Me.Visible = True
        '
        WBrowser.ObjectForScripting = Me
        ' GMaps.html file MUST be on the same path that the 'EXE'...
        WBrowser.Navigate(Application.StartupPath & "\GMaps.html")
        ' Waits up to 5 seconds so the page's script functions exist before Init is invoked.
        IsWBReady(WBrowser)
        'Call 'GMaps Init' Script, to initialize the GMaps API and show Map ('Init(CenterLat,CenterLng)').
        WBrowser.Document.InvokeScript("Init", New Object() {Center_Lat, Center_Lng})
        'Add the Places defined... (a Loop...)
        For i = 0 To If(DefPlaces = 3, 1, DefPlaces - 1)
            AddMarker(i + 1, Places(i, 0), Places(i, 1), Places(i, 2), Places(i, 3))
        Next
        'Add the WayPts defined... (a Loop...)
        For i = 0 To WP_Count - 1
            AddMarker(0, WayPts(i, 0), WayPts(i, 1), WayPts(i, 2), WayPts(i, 3))
        Next
        SetVisPanel(1)
    End Sub
    Public Function PrepFullAddr(ByVal Addrs As Array) As String
        Dim NewStr As String = ""
        For i As Integer = 0 To Addrs.Length - 1
            If Addrs(i) > "" Then
                ' The ", " separator is added after GeoStr so it is not remapped; empty parts are
                ' skipped, so separators never double.
                NewStr &= If(NewStr > "", ", ", "") & GeoStr(Addrs(i))
            End If
        Next
        Return NewStr
    End Function
    Public Function GeoCoding(ByVal FullAddr As String) As Array
        Return GeoCodeRev(False, FullAddr)
    End Function
    Public Function GeoReverse(Optional ByVal Latitude As String = "", Optional ByVal Longitude As String = "") As Array
        Return GeoCodeRev(True, , Latitude, Longitude)
    End Function
    ' Str2DSDot - 'DS' - Short for 'Decimal Separator'
    'Will return a 'string' that converts from 'Decimal Separator = comma (,)' to 'Decimal Separator = dot (.)'
    Public Function Str2DSDot(ByVal Str As String) As String
        Return Replace(Str, ",", ".")
    End Function
    ' Str2DSCulture - 'DS' - Short for 'Decimal Separator'
    'Will return a 'string' that converts from 'Decimal Separator = dot (.)' to 'Decimal Separator = in System Culture'
    Public Function Str2DSCulture(ByVal Str As String) As String
        ' The XOR with 2 swaps ',' (44) and '.' (46), so the character replaced is always the
        ' other of those two. With a ',' culture, "38.7438882" becomes "38,7438882"; with a '.'
        ' culture, commas become dots.
        Return Replace(Str, Chr(Asc(Dec_Separator) Xor 2), Dec_Separator)
    End Function
    ' Coord2DMS - If any coordenate needs to be shown in a mask other that Decimal Degrees, We can call this method to convert it...
    Public Function Coord2DMS(ByVal Coord As String, ByVal vLat As Boolean) As String
        Dim DMS, NO_EW As String
        Dim Dec As Double
        Dim Prt, DivD As Double
        Dim iDeg, iMin As Integer
        Dim Sec As Single
        DMS = ""
        ' Empty, Nothing or one-character input returns "" without parsing.
        If Len(Coord) <= 1 Then Return DMS
        ' Parsing uses the current culture, so Coord must carry the culture's separator. Example:
        ' longitude "-9.141795" gives 9°, then 0.141795 × 60 = 8.5077 gives 8', then 0.5077 × 60 =
        ' 30.462, giving "09° 08' 30.46'' W".
        Dec = Coord
        If Dec < 0 Then
            Dec = Math.Abs(Dec)
            NO_EW = If(vLat, "S", "W")
        Else
            NO_EW = If(vLat, "N", "E")
        End If
        iDeg = Int(Dec)
        Prt = Dec - iDeg
        DivD = Prt * 60
        iMin = Int(DivD)
        Prt = DivD - iMin
        Sec = Prt * 60
        DMS = Format(iDeg, "00") & "° " & Microsoft.VisualBasic.Right("0" & iMin.ToString, 2) & "' " & Format(Sec, "00.00") & "'' " & NO_EW
        Return DMS
    End Function
    ' GetAdjust - for Adjust the position of a 'Place' or any 'WayPoint', and show the new 'Address' on Form, etc...
    ' This Method must be called when a Form listening to the 'GeoResults' event must update itself as a result of an 'Adjust'...
    Public Sub GetAdjust(ByVal Type As Integer, ByVal CntWP As Integer, ByVal NewLat As String, ByVal NewLng As String)
        ' CntWP is 1-based, so waypoint 1 is row 0. The event still carries Idx for places, where
        ' this method ignores it.
        Dim Idx As Integer = CntWP - 1 ' If Type = 0 => Reference Index into WayPts Array... else ignored
        Dim GeoResp(5) As String
        GeoResp = GeoCodeRev(True, , NewLat, NewLng)
        ' On a failed lookup GeoCodeRev has shown its error; the stored point stays as it was.
        If GeoResp(0) <> "0" Then Exit Sub
        '       Update...        ' Get Address...
        LxRetA.Text = GeoResp(3) : Refresh()
        If Type = 0 Then
            WayPts(Idx, 1) = GeoResp(4) '      <<< =Lat, Returns in DS = "."
            WayPts(Idx, 2) = GeoResp(5) '      <<< =Lng, Returns in DS = "."
            WayPts(Idx, 3) = GeoResp(3)
        Else
            Places(Type - 1, 1) = GeoResp(4) ' <<< =Lat, Returns in DS = "."
            Places(Type - 1, 2) = GeoResp(5) ' <<< =Lng, Returns in DS = "."
            Places(Type - 1, 3) = GeoResp(3)
        End If
        RaiseEvent GeoResults(True, Type, Idx, GeoResp(3), GeoResp(4), GeoResp(5), GeoResp(2))
    End Sub
#End Region

#Region "Buttons' Code"

    Private Sub BxAdjustP2_Click(sender As Object, e As EventArgs) Handles BxAdjustP2.Click
        WBrowser.Document.InvokeScript("AdjustP2") : BxAdjustVP.Enabled = True : BxAdjustP2.Enabled = False
    End Sub
    Private Sub BxAdjustVP_Click(sender As Object, e As EventArgs) Handles BxAdjustVP.Click
        ' EnableBx disables BxAdjustVP again, ending the adjust step that BxAdjustP2 started.
        WBrowser.Document.InvokeScript("AdjustVP") : EnableBx()
    End Sub
    Private Sub BxGMaps_Click(sender As Object, e As EventArgs) Handles BxGMaps.Click
        WBrowser.Document.InvokeScript("backGMaps") : SetVisPanel(1)
    End Sub
    Private Sub BxMy2X_Click(sender As Object, e As EventArgs) Handles BxMy2X.Click
        CalcRoute(False)
    End Sub
    Private Sub BxX2My_Click(sender As Object, e As EventArgs) Handles BxX2My.Click
        CalcRoute(True)
    End Sub
    Private Sub CalcRoute(ByVal Back As Boolean)
        RouteBack = Back
        ' Argument order must match the page's calcRoute parameters: direction, travel mode, then
        ' optimize, stopover, alternatives, highways, tolls, ferries. Mode falls back to WALKING
        ' when neither Driving nor Bicycling is checked.
        WBrowser.Document.InvokeScript("calcRoute", New Object() {RouteBack, If(rbDriv.Checked, "DRIVING", _
                                                                                If(rbBike.Checked, "BICYCLING", "WALKING")), _
                                                                   cbOP.Checked, cbSO.Checked, cbRA.Checked, cbHW.Checked, _
                                                                   cbTL.Checked, cbFE.Checked})
        SetVisPanel(2)
    End Sub
    Private Sub SetVisPanel(ByVal Panel As Byte)
        ' VisiblePanel must be set first, because OptionsTxt and EnableBx both read it.
        VisiblePanel = Panel : OptionsTxt() : EnableBx()
    End Sub
    Private Sub BxStView_Click(sender As Object, e As EventArgs) Handles BxStView.Click
        ' Heading comes from TB1 (0 to 359) and pitch from TB2 (-90 to 90).
        WBrowser.Document.InvokeScript("initStView", New Object() {TB1.Value, TB2.Value})
        SetVisPanel(3)
    End Sub
    Private Sub bListP_Click(sender As Object, e As EventArgs) Handles bListP.Click
        'Form List
        Dim Fm As New List
        Dim iPt(4) As String
        Dim iX As Integer
        'MyPlace
        iPt(0) = _MyPlace
        If (DefPlaces And 1) > 0 Then
            iPt(1) = Places(0, 0)
            iPt(2) = Places(0, 1)
            iPt(3) = Places(0, 2)
            iPt(4) = Places(0, 3)
        Else
            iPt(1) = "<not defined>"
        End If
        Fm.LoadPlace(iPt)
        ' Reset all five entries so a slot without data does not show the previous point's fields.
        Array.Clear(iPt, 0, 5)
        'Place2
        iPt(0) = _Place2
        If DefPlaces > 1 Then
            iPt(1) = Places(1, 0)
            iPt(2) = Places(1, 1)
            iPt(3) = Places(1, 2)
            iPt(4) = Places(1, 3)
        Else
            iPt(1) = "<not defined>"
        End If
        Fm.LoadPlace(iPt)
        Array.Clear(iPt, 0, 5)
        'WayPoints [8]
        For iX = 0 To 7
            Array.Clear(iPt, 0, 5)
            iPt(0) = "WayPoint " & (iX + 1).ToString
            If iX < WP_Count Then
                iPt(1) = WayPts(iX, 0)
                iPt(2) = WayPts(iX, 1)
                iPt(3) = WayPts(iX, 2)
                iPt(4) = WayPts(iX, 3)
            End If
            Fm.LoadPlace(iPt)
        Next
        'Show/Free
        Fm.ShowDialog() : Fm.Dispose()
    End Sub
    Private Sub bOptions_Click(sender As Object, e As EventArgs) Handles bOptions.Click
        OptionsTxt(True)
    End Sub
    Private Sub bClose_Click(sender As Object, e As EventArgs) Handles bClose.Click
        ' Restores the parent settings saved in LoadGMaps.
        Me.Visible = False
        Me.ParentForm.ControlBox = Prev_CtrlBox
        Me.ParentForm.WindowState = Prev_WinState
    End Sub
    'ONLY Allow ENTER / BACKSPACE / '-' (At start Only) / Descimal Separator (ONE Only) / and numbers... on Lng/Lat boxes.
    Private Sub Lx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles LxAddr.KeyPress, LxCode.KeyPress, LxCity.KeyPress, LxRegi.KeyPress, _
                                                                                                                LxLat.KeyPress, LxLng.KeyPress, LxName.KeyPress, LxCtry.KeyPress
        Dim myKey As String = e.KeyChar
        Dim iX As Integer
        ' Enter moves to the next box in every Lx box; the remaining filter applies to LxLat and
        ' LxLng only.
        If myKey = vbCr Then My.Computer.Keyboard.SendKeys("{Tab}") : Exit Sub
        If Not (sender.Name = "LxLat" OrElse sender.Name = "LxLng") Then Exit Sub
        iX = InStr(sender.Text, Dec_Separator)
        ' Allowed: digits, one culture separator, '-' only in an empty box, and Backspace.
        ' Anything else is dropped by setting KeyChar to Nothing.
        If Not (IsNumeric(myKey) OrElse (myKey = Dec_Separator And iX = 0) OrElse (myKey = "-" And Len(sender.Text) = 0) OrElse _
           (myKey = vbBack)) Then e.KeyChar = Nothing
    End Sub
    Private Sub BxMyPlace_Click(sender As Object, e As EventArgs) Handles BxMyPlace.Click
        ParentFlag = 0 : DefinePlace(1)
    End Sub
    Private Sub BxPlace2_Click(sender As Object, e As EventArgs) Handles BxPlace2.Click
        ParentFlag = 0 : DefinePlace(2)
    End Sub
    Private Sub BxWayPt_Click(sender As Object, e As EventArgs) Handles BxWayPt.Click
        ParentFlag = 0 : DefinePlace(0)
    End Sub
    Private Sub BxDelWP_Click(sender As Object, e As EventArgs) Handles BxDelWP.Click
        ' RemoveMarker drops the page's last marker. BxDelWP is enabled only while WP_Count > 0,
        ' which keeps the count from going below zero.
        WBrowser.Document.InvokeScript("RemoveMarker") : WP_Count -= 1 : WBrowser.Document.InvokeScript("AdjustVP") : EnableBx()
    End Sub
    Private Sub BxDelWPA_Click(sender As Object, e As EventArgs) Handles BxDelWPA.Click
        WBrowser.Document.InvokeScript("ClearMarkers") : WP_Count = 0 : WBrowser.Document.InvokeScript("AdjustVP") : EnableBx()
    End Sub
    Private Sub BxClear_Click(sender As Object, e As EventArgs) Handles BxClear.Click
        Clear_Lx(True)
    End Sub
    Private Sub ShowDMS_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ShowDMS.MouseDown
        ' Plain values are saved before the DMS text replaces them. MouseUp puts them back, so DMS
        ' shows only while the button is held.
        Bk_Lat = LxLat.Text : Bk_Lng = LxLng.Text
        LxLat.Text = Coord2DMS(Bk_Lat, True) : LxLng.Text = Coord2DMS(Bk_Lng, False)
    End Sub
    Private Sub ShowDMS_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ShowDMS.MouseUp
        LxLat.Text = Bk_Lat : LxLng.Text = Bk_Lng
    End Sub
    Private Sub RX_CheckedChanged(sender As Object, e As EventArgs) Handles rbDriv.CheckedChanged, rbBike.CheckedChanged, rbWalk.CheckedChanged, _
                                    cbOP.CheckedChanged, cbSO.CheckedChanged, cbRA.CheckedChanged, cbHW.CheckedChanged, cbTL.CheckedChanged, cbFE.CheckedChanged
        ' InitializeComponent sets rbDriv, cbOP and cbRA checked, which fires this handler before
        ' Load clears Loading. The guard keeps CalcRoute from calling into a page not yet loaded.
        If Not Loading Then CalcRoute(RouteBack)
    End Sub
    Private Sub TB_MouseUp(sender As Object, e As MouseEventArgs) Handles TB1.MouseUp, TB2.MouseUp
        'TrackBars Events on MouseUp to avoid call Google API too many times
        BxStView_Click(Nothing, Nothing)
    End Sub
    Private Sub TB1_ValueChanged(sender As Object, e As EventArgs) Handles TB1.ValueChanged
        LH.Text = TB1.Value.ToString & "°"
    End Sub
    Private Sub TB2_ValueChanged(sender As Object, e As EventArgs) Handles TB2.ValueChanged
        LP.Text = TB2.Value.ToString & "°"
    End Sub

#End Region

#Region "Main Private Functions/Subs"

    ''' <summary>
    ''' Geocodes an address, or reverse-geocodes when Reverse is True. Returns six strings: (0)
    ''' error code, "0" on success; (1) status; (2) location_type; (3) formatted address; (4)
    ''' latitude; (5) longitude.
    ''' </summary>
    Private Function GeoCodeRev(ByVal Reverse As Boolean, Optional ByVal Addr As String = "", Optional ByVal Lat As String = "", Optional ByVal Lng As String = "") As Array
        'Function used to Get/Verify Addresses...
        Dim GeoLocResp(5) As String
        Dim Xdoc As Object
        Dim url As String
        'Verify if Valid Data (Or At Least Something)
        GeoLocResp(0) = "0"
        If Reverse Then
            If Lat = "" Then
                GeoLocResp(0) = "5"
                ValErr("Type Latitude (Decimal Degrees)")
            ElseIf Lng = "" Then
                GeoLocResp(0) = "6"
                ValErr("Type Longitude (Decimal Degrees)")
            End If
        Else
            If Addr = "" Then
                GeoLocResp(0) = "7"
                ValErr("Type any Address element(s)")
            End If
        End If
        'Ready to 'Catch'...
        If GeoLocResp(0) = "0" Then
            Try
                Xdoc = CreateObject("Microsoft.XMLDOM")
                '      On Not using an API Key in Call:
                '      Use ONLY up to 2500 queries per day
                '      Use ONLY up to 10 queries per 1 (one) second
                url = "http://maps.googleapis.com/maps/api/geocode/xml?" & _
                        If(Reverse, "latlng=" & Str2DSDot(Lat) & "," & Str2DSDot(Lng), "address=" & Addr) & "&sensor=false"
                With Xdoc
                    ' Synchronous load: Load returns only after the response is parsed, blocking
                    ' the UI thread meanwhile.
                    .Async = False
                    .resolveExternals = False
                    .Load(url)
                    ' Status is read first on purpose. If a later node is missing,
                    ' selectSingleNode yields Nothing and .Text throws. The catch block then picks
                    ' its error code from whatever status was already captured.
                    GeoLocResp(1) = .selectSingleNode("GeocodeResponse/status").Text
                    GeoLocResp(2) = .selectSingleNode("//location_type").Text
                    GeoLocResp(3) = .selectSingleNode("//formatted_address").Text
                    ' Lat/Lng leave here in the culture's decimal separator. Callers convert back
                    ' with Str2DSDot before sending them to the map script or the URL.
                    GeoLocResp(4) = Str2DSCulture(.selectSingleNode("//location/lat").Text)
                    GeoLocResp(5) = Str2DSCulture(.selectSingleNode("//location/lng").Text)
                End With
                Xdoc = Nothing
            Catch ex As Exception
                ' A status still Nothing means no parsable response arrived. ZERO_RESULTS has a
                ' status but no location nodes, so it fails on the next read instead.
                If GeoLocResp(1) Is Nothing Then 'No Internet Connection
                    GeoLocResp(0) = "11"
                    GeoErr("Verify Internet connection...", "Nothing")
                ElseIf GeoLocResp(1) = "ZERO_RESULTS" Then
                    GeoLocResp(0) = If(Reverse, "9", "10")
                    GeoErr("Incorrect Data." & vbCr & If(Reverse, "Verify Latitude/Longitude", "Verify Address/City/Country/etc") & "...", GeoLocResp(1))
                Else
                    GeoLocResp(0) = "12"
                    GeoErr("Message: " & ex.Message, GeoLocResp(1)) 'Just in Case...
                End If
            End Try
        End If
        Return GeoLocResp
    End Function
    Private Sub GMaps_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The control stays hidden until LoadGMaps shows it.
        Me.Visible = False
        Loading = False
    End Sub
    Private Sub DefinePlace(ByVal Type As Byte)
        Dim PreAddr As String = PrepFullAddr({LxAddr.Text, LxCode.Text, LxCity.Text, LxRegi.Text, LxCtry.Text})
        Dim GeoResp(5) As String
        GeoResp = LoadPlace(Type, LxName.Text, PreAddr, LxLat.Text, LxLng.Text)
        Select Case GeoResp(0)
            Case "0" '  <<< Success
                LxStat.Text = GeoResp(1)
                LxAccu.Text = GeoResp(2)
                LxRetA.Text = GeoResp(3)
                LxLat.Text = GeoResp(4)
                LxLng.Text = GeoResp(5)
                ' The map script receives '.' separators while the boxes keep the culture form.
                AddMarker(Type, LxName.Text, Str2DSDot(LxLat.Text), Str2DSDot(LxLng.Text), LxRetA.Text)
                Clear_Lx(False) ' <<< Clears everything but Longitude and Latitude...
                EnableBx()
            Case "1" '  <<< Illegal Type
                Exit Sub
            Case "2" '  <<< Name already Defined (will ask to change it for a different name...)
                LxName.Focus()
            Case "3" '  <<< Lat/Lng already Defined (will ask to change/delete the previous def...)
                Exit Sub
            Case "4" '  <<< Defines MyPlace, Place2 or Both
                Exit Sub
            Case "5" '  <<< Missing Latitude
                LxLat.Focus()
            Case "6" '  <<< Missing Longitude
                LxLng.Focus()
            Case "7" '  <<< Missing Address element
                LxAddr.Focus()
            Case "8" '  <<< Too many WayPoints
                Exit Sub
            Case "9" '  <<<  Reverse Incorrect/Unknown Location (will ask to change Lng/Lat...)
                LxLat.Focus()
            Case "10" '  <<< Geocode Incorrect/Unknown Location (will ask to review/change Address...)
                LxAddr.Focus()
            Case "11" '  <<< No Internet Connection 
                Exit Sub
            Case "12" '  <<< Other ERR 12
        End Select
    End Sub
    Private Function AddMarker(ByVal Type As Integer, ByVal xName As String, ByVal xLat As String, ByVal xLng As String, ByVal xRet As String) As Boolean
        Dim Ok As Boolean = False
        ' Rows never filled hold Nothing; these checks stop the script call, and the result stays
        ' False.
        If Not (xLat Is Nothing Or xLng Is Nothing) Then
            If xLat > "" And xLng > "" Then
                ' Before navigation there is no Document, so the marker is skipped.
                If WBrowser.Document IsNot Nothing Then
                    'One Call Only to (Places + WayPoints) will decide what Icon and Text shows and where!!!
                    WBrowser.Document.InvokeScript("AddMarker", New Object() {Type, xName, Str2DSDot(xLat), Str2DSDot(xLng), PrepTextToMap(xRet)})
                    Ok = True
                End If
            End If
        End If
        Return Ok
    End Function
    ''' <summary>
    ''' Input is upper-cased, then each character found in NoOK is replaced by the character at the
    ''' same position in Map. The two constants must stay aligned one to one.
    ''' </summary>
    Private Function GeoStr(ByVal Str1 As String) As String
        Const NoOK = ",;ºª-_.:|'!#$%&/()=?@£§{[]}<>\ÀÁÂÃÄÅÇÈÉÊËÌÍÎÏÐÑÒÓÔÕÖØÙÚÛÜÝĀĂĄĆĈĊČĎĐĒĔĖĘĚĜĞĠĢĤĨĪĬĮİĴĶĹĻļĽľĿŀłŃŅŇŌŎ" & _
                          "ŐŔŖŘŚŜŞŠŢŤŨŪŬŮŰŲŴŶŸŹŻŽƊƑƓƘƝƤƬƮƯƳƵǍǏǑǓǕǗǙǛǞǠǤǦǨǪǬǴǸǺȀȂȄȆȈȊȌȎȐȒȔȖȘȚȞȤȦȨȪȮȰȲȺȻȽȾɃɄɆɈɌ"
        Const Map = "                              AAAAAACEEEEIIIIDNOOOOOOUUUUYAAACCCCDDEEEEEGGGGHIIIIIJKLLILILIINNNOOORRRSSSSTTUUUUUUWYYZZZDFGKNPTTUYZAIOUUUUUAAGGKOOGNAAAEEIIOORRUUSTHZAEOOOYACLTBULJR"
        Dim c As Integer, j As Integer
        Dim Res As String = UCase(Str1)
        Dim iLen As Integer = Len(Res)
        For j = 1 To iLen
            c = InStr(NoOK, Mid(Res, j, 1))
            If c > 0 Then Mid(Res, j, 1) = Mid(Map, c, 1)
        Next
        Return Res
    End Function
    Private Function PrepTextToMap(ByVal Txt As String) As String
        ' Backslashes are escaped first; doing it later would double the backslashes just added
        ' before quotes. Example: O'Neil becomes O\'Neil.
        Txt = Replace(Txt, "\", "\\")
        Txt = Replace(Txt, "'", "\'")
        Txt = Replace(Txt, """", "\""")
        Return Txt
    End Function
    ''' <summary>
    ''' Busy-waits with Application.DoEvents, so other UI events, including clicks on this control,
    ''' can run during the wait.
    ''' </summary>
    Private Function IsWBReady(ByVal WB As WebBrowser) As Boolean
        With WB
            Dim TimeOut As Date = Now.AddSeconds(5)
            Do While .ReadyState < WebBrowserReadyState.Complete And Now < TimeOut
                Dim LpTm As Date = Now.AddSeconds(0.5)
                Do While Now <= LpTm
                    Application.DoEvents()
                Loop
            Loop
            Return (.ReadyState = WebBrowserReadyState.Complete)
        End With
    End Function
    Private Sub SetVisible(ByVal nMap As Integer)
        WBrowser.Document.InvokeScript("setVisible", New Object() {nMap})
    End Sub
    Private Sub Clear_Lx(ByVal Clr As Boolean)
        'Clear all TextBoxs... Including 'Lng/Lat'... (ONLY if Clr = 'True - If False, Longitude and Latitude remain!'...).
        For Each Tb In pGM.Controls
            If Microsoft.VisualBasic.Left(Tb.Name, 2) = "Lx" Then
                ' Labels named Lx... are blanked too, but only TextBoxes are locked or unlocked.
                ' With Clr False the text stays and the boxes are disabled. That also disables the
                ' Define buttons, because EnableBx reads LxName.Enabled, until Clear Boxes unlocks
                ' them.
                If Clr Then Tb.Text = ""
                If Tb.GetType Is GetType(TextBox) Then Tb.Enabled = Clr
            End If
        Next
        EnableBx()
        If Clr Then LxName.Focus()
    End Sub
    Private Sub EnableBx()
        Dim OkDef As Boolean = VisiblePanel = 1 And LxName.Enabled
        WPC.Text = WP_Count.ToString
        ' Bit 2 set means Place2 is defined.
        BxAdjustP2.Enabled = VisiblePanel = 1 And (DefPlaces And 2) > 0
        BxAdjustVP.Enabled = False
        BxGMaps.Enabled = VisiblePanel > 1
        BxMy2X.Enabled = DefPlaces = 3
        BxX2My.Enabled = DefPlaces = 3
        BxStView.Enabled = VisiblePanel < 3 And (DefPlaces And 2) > 0
        BxMyPlace.Enabled = OkDef
        BxPlace2.Enabled = OkDef
        BxWayPt.Enabled = OkDef And DefPlaces = 3 And WP_Count < 8
        BxDelWP.Enabled = VisiblePanel = 1 And WP_Count > 0
        BxDelWPA.Enabled = BxDelWP.Enabled
    End Sub
    Private Function VerifyName(ByVal Name As String) As String
        Dim X As Integer
        VerifyName = ""
        If Name > "" Then
            ' Same bound as in LoadGMaps; with only Place2 defined, row 0 holds Nothing and never
            ' matches a non-empty name.
            For X = 0 To If(DefPlaces = 3, 1, DefPlaces - 1)
                ' Later matches overwrite earlier ones, so a waypoint name takes precedence over a
                ' place name in the result.
                If Name = Places(X, 0) Then
                    VerifyName = If(X = 0, _MyPlace, _Place2)
                End If
            Next
            For X = 0 To WP_Count - 1
                If Name = WayPts(X, 0) Then
                    VerifyName = "WayPoint"
                End If
            Next
        End If
    End Function
    Private Function VerifyLL(ByVal Lat As String, ByVal Lng As String) As String
        Dim X As Integer
        VerifyLL = ""
        For X = 0 To If(DefPlaces = 3, 1, DefPlaces - 1)
            If Lat = Places(X, 1) And Lng = Places(X, 2) Then
                VerifyLL = If(X = 0, _MyPlace, _Place2)
            End If
        Next
        For X = 0 To WP_Count - 1
            If Lat = WayPts(X, 1) And Lng = WayPts(X, 2) Then
                VerifyLL = "WayPoint"
            End If
        Next
    End Function
    Private Sub OptionsTxt(Optional ByVal Chg As Boolean = False)
        Dim Pnl As Panel = If(VisiblePanel = 1, pGM, If(VisiblePanel = 2, pRT, pSV))
        If Chg Then Pnl.Visible = Not Pnl.Visible
        bOptions.Text = If(Pnl.Visible, "Close", "Open") & If(VisiblePanel = 1, " Details", " Options")
    End Sub
    Private Sub ValErr(ByVal Msg As String)
        MsgBox(Msg, MsgBoxStyle.Exclamation, "Validation")
    End Sub
    Private Sub GeoErr(ByVal Msg As String, ByVal Stat As String)
        MsgBox(Msg, MsgBoxStyle.Critical, "Exception Error, Status=" & Stat)
    End Sub
#End Region


End Class
