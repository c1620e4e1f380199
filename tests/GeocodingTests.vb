' These run with the geocoding service stand-in as the web proxy (run.sh starts it).
Public Class GeocodingTests
    ''' <summary>
    ''' Texts of the message boxes shown during the last Push or Place call. Each call replaces the
    ''' list, so an assert checks only the call just before it.
    ''' </summary>
    Private Messages As List(Of String)

    ' Clicks a Form1 button, keeping the messages it showed.
    Private Sub Push(ByVal F As Form, ByVal Button As String)
        ' Dialogs closes every message box the click opens, so the list is empty when the click
        ' showed none.
        Messages = Dialogs(Sub() Click(F, Button))
    End Sub

    ' LoadPlace's error code, keeping the messages it showed.
    Private Function Place(ByVal G As GMaps.GMaps, ByVal Type As Byte, ByVal Name As String, Optional ByVal Addr As String = "",
                           Optional ByVal Lat As String = "", Optional ByVal Lng As String = "") As String
        ' Dialogs takes an Action, so the lambda stores the code in this local. Element 0 of
        ' LoadPlace's array is the code, and "0" means the point was accepted.
        Dim Code As String = Nothing
        Messages = Dialogs(Sub() Code = CStr(G.LoadPlace(Type, Name, Addr, Lat, Lng)(0)))
        Return Code
    End Function

    ''' <summary>
    ''' Builds the message text shown for one geocoding result event. Its fields are joined by vbCr,
    ''' so after a split element 2 is the "IndexWP: n" line, and Boolean.ToString gives True or
    ''' False in any culture.
    ''' </summary>
    Private Shared Function Event1(ByVal Adjusted As Boolean, ByVal Type As Integer, ByVal Index As Integer, ByVal Address As String,
                                   ByVal Lat As String, ByVal Lng As String, ByVal Accuracy As String) As String
        Return "Adjusted: " & Adjusted.ToString & vbCr & "Type: " & Type & vbCr & "IndexWP: " & Index & vbCr & "Address: " & Address & vbCr &
               "Latitude: " & Lat & vbCr & "Longitude: " & Lng & vbCr & "Accuracy: " & Accuracy
    End Function

    ''' <summary>
    ''' These are the formatted addresses the service returns for the sample places, compared in
    ''' full with the text the control shows.
    ''' </summary>
    Private Const Exemplo = "Avenida Exemplo 1, 1050-001 Lisboa, Portugal"
    Private Const Modelo = "Travessa Modelo 7, 1200-001 Lisboa, Portugal"
    Private Const Jeronimos = "Mosteiro dos Jerónimos, Praça do Império, 1400-206 Lisboa, Portugal"

    <Fact>
    Public Sub SimpleGeoCoding()
        InCulture("en-US",
            Sub()
                Using F = ShowForm1()
                    Find(Of RadioButton)(F, "rbData1").Checked = True
                    ' With rbData1 the address-to-coordinates search fills the five result boxes
                    ' and shows no message. Under en-US the coordinates have six decimals and use
                    ' '.'.
                    Push(F, "bSimpleAddr2Coord")
                    Assert.Empty(Messages)
                    Assert.Equal({"OK", "ROOFTOP", Exemplo, "38.734610", "-9.145080"},
                                 {Box(F, "xRetStat"), Box(F, "xRetAccu"), Box(F, "xRetAddr"), Box(F, "xRetLat"), Box(F, "xRetLng")})

                    Click(F, "bClear")
                    Push(F, "bSimpleAddr2Coord")
                    ' After bClear every address box is empty, so a message asks for an address
                    ' and focus moves to xAddress.
                    Assert.Equal({"Type any Address element(s)"}, Messages)
                    Assert.Same(Find(Of Control)(F, "xAddress"), F.ActiveControl)

                    ' Focus is moved away first, so the later check proves that the button itself
                    ' puts focus back on xAddress after a failed search.
                    Find(Of Control)(F, "xName").Focus()
                    ' A city alone that matches no place gives ZERO_RESULTS. The status box shows
                    ' it, the latitude box is emptied and a message asks to verify the address.
                    Find(Of Control)(F, "xCity").Text = "Atlantis"
                    Push(F, "bSimpleAddr2Coord")
                    Assert.Equal({"Incorrect Data." & vbCr & "Verify Address/City/Country/etc..."}, Messages)
                    Assert.Equal({"ZERO_RESULTS", ""}, {Box(F, "xRetStat"), Box(F, "xRetLat")})
                    Assert.Same(Find(Of Control)(F, "xAddress"), F.ActiveControl)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub SimpleGeoReverse()
        InCulture("pt-PT",
            Sub()
                Using F = ShowForm1()
                    Find(Of RadioButton)(F, "rbData5").Checked = True
                    Push(F, "bSimpleCoord2Addr")
                    Assert.Empty(Messages)
                    ' Under pt-PT the returned coordinates are shown with ','.
                    Assert.Equal({"OK", Jeronimos, "38,696940", "-9,206365"}, {Box(F, "xRetStat"), Box(F, "xRetAddr"), Box(F, "xRetLat"), Box(F, "xRetLng")})

                    Find(Of Control)(F, "xLat").Text = ""
                    Push(F, "bSimpleCoord2Addr")
                    ' Each missing coordinate has its own message and moves focus to its own box.
                    Assert.Equal({"Type Latitude (Decimal Degrees)"}, Messages)
                    Assert.Same(Find(Of Control)(F, "xLat"), F.ActiveControl)

                    Find(Of Control)(F, "xLat").Text = "38,7"
                    Find(Of Control)(F, "xLng").Text = ""
                    Push(F, "bSimpleCoord2Addr")
                    Assert.Equal({"Type Longitude (Decimal Degrees)"}, Messages)
                    Assert.Same(Find(Of Control)(F, "xLng"), F.ActiveControl)

                    ' The point 0,0 finds no address, so the reverse search reports incorrect data
                    ' and focuses xLat.
                    Find(Of Control)(F, "xLat").Text = "0"
                    Find(Of Control)(F, "xLng").Text = "0"
                    Push(F, "bSimpleCoord2Addr")
                    Assert.Equal({"Incorrect Data." & vbCr & "Verify Latitude/Longitude..."}, Messages)
                    Assert.Same(Find(Of Control)(F, "xLat"), F.ActiveControl)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub ServiceUnreachableGives11()
        ' The default proxy is saved and restored in Finally, even after a failed assert, so the
        ' tests that follow still reach the service.
        Dim Before = Net.WebRequest.DefaultWebProxy
        ' Port 1 on the loopback address is not the service's port, so the request fails.
        ' GeoCoding then returns code "11" and shows a message about the Internet connection.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:1")
        Try
            Using F = ShowForm1()
                Dim Result As Array = Nothing
                Messages = Dialogs(Sub() Result = Map(F).GeoCoding("AVENIDA EXEMPLO 1"))
                Assert.Equal("11", Result(0))
                Assert.Equal({"Verify Internet connection..."}, Messages)
            End Using
        Finally
            Net.WebRequest.DefaultWebProxy = Before
        End Try
    End Sub

    <Fact>
    Public Sub DefinePlacesAndAWayPointOnForm1()
        InCulture("en-US",
            Sub()
                Using F = ShowForm1()
                    Find(Of RadioButton)(F, "rbData1").Checked = True
                    ' Defining each point raises one result event. MyPlace is Type 1 and Place2 is
                    ' Type 2, both with IndexWP -1, and the first waypoint is Type 0 with IndexWP
                    ' 0; Adjusted is False in all three.
                    Push(F, "bDefineMyPlace")
                    Assert.Equal({Event1(False, 1, -1, Exemplo, "38.734610", "-9.145080", "ROOFTOP")}, Messages)
                    Find(Of RadioButton)(F, "rbData2").Checked = True
                    Push(F, "bDefinePlace2")
                    Assert.Equal({Event1(False, 2, -1, Modelo, "38.710930", "-9.146840", "RANGE_INTERPOLATED")}, Messages)
                    Find(Of RadioButton)(F, "rbData5").Checked = True
                    Push(F, "bAddWayPoint")
                    Assert.Equal({Event1(False, 0, 0, Jeronimos, "38.696940", "-9.206365", "ROOFTOP")}, Messages)
                    ' LDef1 and LDef2 show ChrW(254) once their place is defined, and LDef3 holds
                    ' the number of waypoints.
                    Assert.Equal({ChrW(254), ChrW(254), "1"}, {Box(F, "LDef1"), Box(F, "LDef2"), Box(F, "LDef3")})

                    ' A new name alone is not enough. The same coordinates as WayPoint 1 are
                    ' refused, the count stays 1, and the form's boxes keep rbData5's values.
                    Find(Of Control)(F, "xName").Text = "Monument"
                    Push(F, "bAddWayPoint")
                    Assert.Equal({"Coordinates 38.696940 / -9.206365 already exist as WayPoint"}, Messages)
                    Assert.Equal({"1", "", "38.696940"}, {Box(F, "LDef3"), Box(F, "xAddress"), Box(F, "xLat")})
                    ' Each row takes its name from xName and its address from the service, with
                    ' six-decimal coordinates.
                    Assert.Equal({"MyPlace|Northwind Trading|38.734610|-9.145080|" & Exemplo, "Place2|Jane Doe|38.710930|-9.146840|" & Modelo,
                                  "WayPoint 1|Jerónimos|38.696940|-9.206365|" & Jeronimos, "WayPoint 2||||"}, ListOfPoints(Map(F)).Take(4))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub LoadPlaceRules()
        InCulture("en-US",
            Sub()
                Using F = ShowForm1()
                    Dim G = Map(F)
                    ' Adding a waypoint before both places exist gives code 4.
                    Assert.Equal("4", Place(G, 0, "W1", "PRACA DO COMERCIO"))
                    Assert.Equal({"MyPlace and Place2 must be defined"}, Messages)
                    ' Place2 can be defined before MyPlace. Codes 2 and 3 below mark a name or
                    ' coordinates already in use.
                    Assert.Equal("0", Place(G, 2, "Office", "TRAVESSA MODELO 7"))
                    Assert.Equal({"MyPlace|<not defined>|||", "Place2|Office|38.710930|-9.146840|" & Modelo}, ListOfPoints(G).Take(2))
                    ' MyPlace is given only coordinates. The message two calls later shows it
                    ' stored at the service's 38.734610 / -9.145080 rather than the typed 38.7346
                    ' / -9.1451, and that is why AVENIDA EXEMPLO then clashes with it.
                    Assert.Equal("0", Place(G, 1, "Home", , "38.7346", "-9.1451"))
                    ' The name clash is reported even though CASTELO is a new address.
                    Assert.Equal("2", Place(G, 0, "Home", "CASTELO"))
                    Assert.Equal({"Name 'Home' already exist as MyPlace"}, Messages)
                    Assert.Equal("3", Place(G, 0, "W1", "AVENIDA EXEMPLO"))
                    Assert.Equal({"Coordinates 38.734610 / -9.145080 already exist as MyPlace"}, Messages)
                    Dim Addresses = {"UNIVERSIDADE", "ALFRAGIDE", "JERONIMOS", "AVENIDA DE ROMA", "EIFFEL", "TORRE DE BELEM", "COMERCIO", "CASTELO"}
                    ' Eight different waypoints are accepted in turn, numbered IndexWP 0 to 7.
                    For i = 0 To 7
                        Assert.Equal("0", Place(G, 0, "W" & (i + 1), Addresses(i)))
                        Assert.Equal("IndexWP: " & i, Messages.Single().Split(CChar(vbCr))(2))
                    Next
                    ' A ninth waypoint gives code 8, and type 3 gives code 1.
                    Assert.Equal("8", Place(G, 0, "W9", "OCEANARIO"))
                    Assert.Equal({"Cannot define more than 8 WayPoints"}, Messages)
                    Assert.Equal("1", Place(G, 3, "X", "OCEANARIO"))
                    ' After BxMyPlace and Clear, "Home" is accepted again, while W1 gets code 4,
                    ' so Place2 was removed along with MyPlace.
                    Dialogs(Sub() Click(G, "BxMyPlace"))
                    G.Clear()
                    Assert.Equal("0", Place(G, 1, "Home", "AVENIDA EXEMPLO"))
                    Assert.Equal("4", Place(G, 0, "W1", "OCEANARIO"))
                    Assert.Equal("0", Place(G, 2, "Office", "TRAVESSA MODELO"))
                    ' The page never loads under Mono, so LoadGMaps fails after it has set the counts.
                    Record.Exception(Sub() G.LoadGMaps())
                    ' With both places defined again, code 0 shows that a waypoint can still be
                    ' added after the counts LoadGMaps left.
                    Assert.Equal("0", Place(G, 0, "W1", "OCEANARIO"))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub GetAdjustStoresTheNewPointAndRaisesGeoResults()
        InCulture("pt-PT",
            Sub()
                Using F = ShowForm1()
                    Dim G = Map(F)
                    ' MyPlace, Place2 and W1 are defined first so that the list checked at the end
                    ' holds all of them.
                    Place(G, 1, "Home", "AVENIDA EXEMPLO")
                    Place(G, 2, "Office", "TRAVESSA MODELO")
                    Place(G, 0, "W1", "CASTELO")
                    ' Arguments 0 and 1 make the event report Type 0 and IndexWP 0 with Adjusted
                    ' True. The event and the list carry the service's 38,707512 / -9,136591 and
                    ' its address, not the typed "38.7075".
                    Messages = Dialogs(Sub() G.GetAdjust(0, 1, "38.7075", "-9.1366"))
                    Assert.Equal({Event1(True, 0, 0, "Praça do Comércio, 1100-148 Lisboa, Portugal", "38,707512", "-9,136591", "GEOMETRIC_CENTER")}, Messages)
                    Messages = Dialogs(Sub() G.GetAdjust(2, 0, "38.75", "-9.1848"))
                    ' Only the start is compared. "Adjusted: True" has 14 characters, vbCr 1 and
                    ' "Type: 2" 7, which gives Substring(0, 22).
                    Assert.Equal("Adjusted: True" & vbCr & "Type: 2", Messages.Single().Substring(0, 22))
                    ' At 0,0 only the error message appears, and the list below shows that this
                    ' failure changed neither stored point.
                    Messages = Dialogs(Sub() G.GetAdjust(0, 1, "0", "0"))
                    Assert.Equal({"Incorrect Data." & vbCr & "Verify Latitude/Longitude..."}, Messages)
                    Assert.Equal({"Place2|Office|38,752678|-9,184674|Estádio da Luz, Avenida Eusébio da Silva Ferreira, 1500-313 Lisboa, Portugal",
                                  "WayPoint 1|W1|38,707512|-9,136591|Praça do Comércio, 1100-148 Lisboa, Portugal"}, ListOfPoints(G).Skip(1).Take(2))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub SetCenterErrors()
        Using F = ShowForm1()
            Dim G = Map(F)
            Const Last = "Last error message was sent by SetCenter Method"
            ' A call with an address, or with both coordinates, shows nothing. Any other call
            ' shows its specific message followed by a second one naming SetCenter.
            Assert.Empty(Dialogs(Sub() G.SetCenter("Eiffel Tower, Avenue Anatole France, Paris, France")))
            Assert.Empty(Dialogs(Sub() G.SetCenter(, "38.7438882", "-9.141795")))
            Assert.Equal({"Missing Address element(s)", Last}, Dialogs(Sub() G.SetCenter()))
            Assert.Equal({"Missing Latitude", Last}, Dialogs(Sub() G.SetCenter(, "", "-9.1")))
            ' With an address and a latitude the missing longitude is still reported, so a
            ' latitude makes the coordinates the ones checked.
            Assert.Equal({"Missing Longitude", Last}, Dialogs(Sub() G.SetCenter("Paris", "38.7", "")))
            ' An address the service cannot find gives the same incorrect-data text as the simple
            ' search, again followed by the SetCenter line.
            Assert.Equal({"Incorrect Data." & vbCr & "Verify Address/City/Country/etc...", Last}, Dialogs(Sub() G.SetCenter("Atlantis")))
        End Using
    End Sub
End Class
