''' <summary>
''' A test form that drives the GMaps1 control. The radio buttons fill the input boxes with sample
''' addresses or coordinates. The conversion buttons ask GMaps1 for a geocode or a reverse geocode
''' and show the answer in the return boxes. The define and waypoint buttons pass the same inputs to
''' GMaps1.LoadPlace and record each success in the DefPlaces bit mask, the WP_Count counter and the
''' LDef labels. Any nonzero error code returned by GMaps1 moves the focus to the box that code
''' points at.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Read once, when the form is created; KeyPress filtering and the culture message both use
    ''' this stored character.
    ''' </summary>
    Dim Culture_Dec_Separator As Char = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
    Dim DefPlaces As Byte = 0               '0=No Places defined yet ; 1=MyPlace defined; 2=Place2 defined ; 3=Both definned
    Dim WP_Count As Byte = 0                '0=No WayPoints yet; Otherwise number of entries so far
    Dim Prev_WinState As FormWindowState
#Region "=== Form Events"
    '===============================================================================================
    Private Sub GMaps1_GeoResults(ByVal Adjusted As Boolean, ByVal Type As Byte, ByVal IndexWP As Integer, ByVal Address As String, ByVal Latitude As String, ByVal Longitude As String, ByVal Accuracy As String) Handles GMaps1.GeoResults
        ' Shows every argument of the GeoResults event in a single information box.
        MsgBox("Adjusted: " & Adjusted.ToString & vbCr &
               "Type: " & Type.ToString & vbCr &
               "IndexWP: " & IndexWP.ToString & vbCr &
               "Address: " & Address & vbCr &
               "Latitude: " & Latitude & vbCr &
               "Longitude: " & Longitude & vbCr &
               "Accuracy: " & Accuracy,
               vbOKOnly + vbInformation, Me.Text & " - GeoResults event capture")
    End Sub
    '===============================================================================================
    Private Sub bSimpleAddr2Coord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSimpleAddr2Coord.Click
        SimpleConv(False)
    End Sub
    '===============================================================================================
    Private Sub bSimpleCoord2Addr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSimpleCoord2Addr.Click
        SimpleConv(True)
    End Sub
    '===============================================================================================
    Private Sub rbData1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles rbData5.CheckedChanged, rbData4.CheckedChanged, rbData3.CheckedChanged, rbData2.CheckedChanged, rbData1.CheckedChanged
        '***** Note that it is the Name that identifies the radio button
        ClearBoxes(15)
        ' The data set is picked from the last character of the sender's Name, so rbData3 gives 3;
        ' a renamed button whose name does not end in 1 to 5 leaves every box cleared.
        Dim DataRef As Double = Val(Strings.Right(sender.Name, 1))
        If DataRef = 1 Then
            xName.Text = "Northwind Trading"
            xAddress.Text = "Avenida Exemplo, 1"
            xCity.Text = "Lisboa"
            xCountry.Text = "Portugal"
        ElseIf DataRef = 2 Then
            xName.Text = "Jane Doe"
            xAddress.Text = "Travessa Modelo, 7"
            xCity.Text = "Lisboa"
            xCountry.Text = "Portugal"
        ElseIf DataRef = 3 Then
            xName.Text = "Universidade"
            ' The sample coordinates are written with a point and passed through
            ' GMaps1.Str2DSCulture before they are put in the boxes.
            xLat.Text = GMaps1.Str2DSCulture("38.752333")
            xLng.Text = GMaps1.Str2DSCulture("-9.156946")
        ElseIf DataRef = 4 Then
            xName.Text = "Makro"
            xLat.Text = GMaps1.Str2DSCulture("38.724550")
            xLng.Text = GMaps1.Str2DSCulture("-9.214542")
        ElseIf DataRef = 5 Then
            xName.Text = "Jerónimos"
            xLat.Text = GMaps1.Str2DSCulture("38.696940")
            xLng.Text = GMaps1.Str2DSCulture("-9.206365")
        End If
    End Sub
    '===============================================================================================
    Private Sub bDefineMyPlace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bDefineMyPlace.Click
        Load_Places(1)
    End Sub

    Private Sub bDefinePlace2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bDefinePlace2.Click
        Load_Places(2)
    End Sub

    Private Sub bAddWayPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAddWayPoint.Click
        Load_Places(0)
    End Sub
    '===============================================================================================
    Private Sub bCallGMaps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCallGMaps.Click
        GMaps1.SetCenter("Eiffel Tower, Avenue Anatole France, Paris, France", "", "")
        ' The place names are copied from the text boxes when the button is clicked, so LoadGMaps
        ' gets whatever those boxes hold at that moment.
        GMaps1.MyPlace = tMyPlace.Text
        GMaps1.Place2 = tPlace2.Text
        GMaps1.LoadGMaps()
    End Sub

    Private Sub bCulture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCulture.Click
        MsgBox("LanguageTag = " & Globalization.CultureInfo.CurrentCulture.IetfLanguageTag & vbCr &
               "Dec.Separator = " & Culture_Dec_Separator)
    End Sub

    Private Sub bClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClear.Click
        ClearBoxes(15)
    End Sub
    '===============================================================================================
#End Region
#Region "=== Subs & Functions"
    '===============================================================================================
    Private Sub ClearBoxes(ByVal Type As Byte)      '15 = All; 1 = Data box only; 2=Soure box only; 4=Coord boxes only; 8=Return boxes only
        ' Type is a bit mask, and each nonzero And result counts as True. For example 15 = 1+2+4+8
        ' clears every group, and 10 = 2+8 clears only the address and return boxes.
        If Type And 1 Then xName.Text = ""
        If Type And 2 Then xAddress.Text = "" : xPCode.Text = "" : xCity.Text = "" : xRegion.Text = "" : xCountry.Text = ""
        If Type And 4 Then xLat.Text = "" : xLng.Text = ""
        If Type And 8 Then xRetLat.Text = "" : xRetLng.Text = "" : xRetStat.Text = "" : xRetAccu.Text = "" : xRetAddr.Text = ""
    End Sub

    Private Sub SimpleConv(ByVal Rev As Boolean)
        ' Only the return boxes are cleared, so the inputs stay available for the call.
        ClearBoxes(8)
        Dim GR(4) As String
        If Rev Then
            ' The returned array replaces the one declared above. Index 0 is the error code, 1 to
            ' 3 are status, accuracy and address, and 4 and 5 are latitude and longitude.
            GR = GMaps1.GeoReverse(xLat.Text, xLng.Text)
        Else
            GR = GMaps1.GeoCoding(GMaps1.PrepFullAddr((New String() {xAddress.Text, xPCode.Text, xCity.Text, xRegion.Text, xCountry.Text})))
        End If
        xRetStat.Text = GR(1)
        xRetAccu.Text = GR(2)
        xRetAddr.Text = GR(3)
        ' A coordinate equal to zero is shown as an empty box.
        xRetLat.Text = If(CDbl(GR(4)) = 0, "", GR(4))
        xRetLng.Text = If(CDbl(GR(5)) = 0, "", GR(5))
        PostErrorFocus(GR(0))
    End Sub

    Private Function Load_Places(ByVal Type As Byte) As Byte
        ' The five address boxes are combined by GMaps1.PrepFullAddr, in the same order SimpleConv
        ' uses.
        Dim Fulladdr As String = GMaps1.PrepFullAddr((New String() {xAddress.Text, xPCode.Text, xCity.Text, xRegion.Text, xCountry.Text}))
        Dim GR(5) As String
        GR = GMaps1.LoadPlace(Type, xName.Text, Fulladdr, xLat.Text, xLng.Text)
        Select Case GR(0)
            ' Only code "0" counts as success here; every other code clears boxes and moves the
            ' focus.
            Case "0"
                xRetStat.Text = GR(1)
                xRetAccu.Text = GR(2)
                xRetAddr.Text = GR(3)
                xRetLat.Text = GR(4)
                xRetLng.Text = GR(5)
                ' Type 1 and Type 2 each set their own bit with Or, so defining a place again
                ' leaves DefPlaces unchanged, and both together give 3. Any other Type, such as 0
                ' from the waypoint button, adds one to WP_Count and shows the new count.
                If Type = 1 Then DefPlaces = DefPlaces Or 1 : LDef1.Text = ChrW(254) Else If Type = 2 Then DefPlaces = DefPlaces Or 2 : LDef2.Text = ChrW(254) Else WP_Count += 1 : LDef3.Text = WP_Count.ToString
            Case Else
                ' If either coordinate box holds text, the address and return boxes are cleared
                ' (2+8 = 10). Otherwise the coordinate and return boxes are cleared (4+8 = 12).
                ClearBoxes(If(xLat.Text & xLng.Text > "", 2 + 8, 4 + 8))
                PostErrorFocus(GR(0))
        End Select
    End Function

    Private Sub PostErrorFocus(ByVal Err As String)
        ' This is a string comparison, so "0" and an empty code do nothing, while codes such as
        ' "10" still compare greater than "0".
        If Err > "0" Then
            Select Case Err
                Case "2" : xName.Focus()
                Case "5", "9" : xLat.Focus()
                Case "6" : xLng.Focus()
                Case "7", "10" : xAddress.Focus()
            End Select
        End If
    End Sub

    Private Sub x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles xAddress.KeyPress, xPCode.KeyPress, xCity.KeyPress, xRegion.KeyPress,
                xCountry.KeyPress, xName.KeyPress, xLat.KeyPress, xLng.KeyPress
        Dim KeyStr As String = e.KeyChar
        Dim PosPoint As Integer
        ' Enter moves to the next box in every handled field, including the coordinate boxes.
        If KeyStr = ChrW(Keys.Enter) Then     'allow tab when enter is hit
            My.Computer.Keyboard.SendKeys("{Tab}")
        ElseIf sender.Name = "xLat" OrElse sender.Name = "xLng" Then
            ' InStr returns 0 when the box has no separator yet, so a second separator is refused.
            ' For example, with a comma separator and the text "38,7", another comma is rejected.
            PosPoint = InStr(sender.Text, Culture_Dec_Separator)
            ' A minus sign is accepted only into an empty box. Backspace always passes, and any
            ' other rejected key is cancelled by setting it to vbNullChar.
            If Not (IsNumeric(KeyStr) OrElse (KeyStr = Culture_Dec_Separator And PosPoint = 0) OrElse (KeyStr = "-" And Len(sender.Text) = 0) OrElse KeyStr = ChrW(Keys.Back)) Then
                e.KeyChar = vbNullChar
            End If
        End If
    End Sub

    Private Sub tMyPlace_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tMyPlace.KeyPress, tPlace2.KeyPress
        ' Enter in either place-name box moves to the next control, the same way as in the data
        ' boxes.
        If e.KeyChar = ChrW(Keys.Enter) Then My.Computer.Keyboard.SendKeys("{Tab}")
    End Sub

    Private Sub tMyPlace_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tMyPlace.Leave, tPlace2.Leave
        ' Both captions are rebuilt when either box is left, so they always show the current
        ' names.
        bDefineMyPlace.Text = "Define '" & tMyPlace.Text & "'"
        bDefinePlace2.Text = "Define '" & tPlace2.Text & "'"
    End Sub
#End Region


    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Each resize that goes below 600 by 500 is pushed back, which keeps that as the minimum
        ' size of the form.
        If Me.Width < 600 Then Me.Width = 600
        If Me.Height < 500 Then Me.Height = 500
    End Sub

End Class
