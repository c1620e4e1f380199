''' <summary>
''' Checks GMaps_Test.Form1 and its GMaps control through their boxes, buttons and public conversion
''' methods. Each test shows a fresh form and drives it with the Ui helpers, which raise the
''' controls' own events instead of sending real input. Most checks run inside InCulture because the
''' form shows and accepts coordinates with the current culture's decimal separator. Several run the
''' same steps under en-US and pt-PT so that both '.' and ',' are covered.
''' </summary>
Public Class Form1Tests
    <Fact>
    Public Sub PredefinedItemsFillTheBoxesInTheCulture()
        ' Sep is read inside InCulture, so the expected coordinates use the separator of the
        ' culture in force: "38,752333" under pt-PT and "38.752333" under en-US.
        For Each Culture In {"en-US", "pt-PT"}
            InCulture(Culture,
                Sub()
                    Dim Sep = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
                    Using F = ShowForm1()
                        Find(Of RadioButton)(F, "rbData1").Checked = True
                        ' rbData1 fills the address fields but leaves xLat empty, while rbData3
                        ' gives a name and coordinates with an empty address.
                        Assert.Equal({"Northwind Trading", "Avenida Exemplo, 1", "Lisboa", "Portugal", ""}, {Box(F, "xName"), Box(F, "xAddress"), Box(F, "xCity"), Box(F, "xCountry"), Box(F, "xLat")})
                        Find(Of RadioButton)(F, "rbData2").Checked = True
                        Assert.Equal({"Jane Doe", "Travessa Modelo, 7"}, {Box(F, "xName"), Box(F, "xAddress")})
                        Find(Of RadioButton)(F, "rbData3").Checked = True
                        Assert.Equal({"Universidade", "", "38" & Sep & "752333", "-9" & Sep & "156946"}, {Box(F, "xName"), Box(F, "xAddress"), Box(F, "xLat"), Box(F, "xLng")})
                        Find(Of RadioButton)(F, "rbData4").Checked = True
                        Assert.Equal({"Makro", "38" & Sep & "724550", "-9" & Sep & "214542"}, {Box(F, "xName"), Box(F, "xLat"), Box(F, "xLng")})
                        Find(Of RadioButton)(F, "rbData5").Checked = True
                        Assert.Equal({"Jerónimos", "38" & Sep & "696940", "-9" & Sep & "206365"}, {Box(F, "xName"), Box(F, "xLat"), Box(F, "xLng")})
                    End Using
                End Sub)
        Next
    End Sub

    <Fact>
    Public Sub ClearBoxesCultureAndMinimumSize()
        InCulture("pt-PT",
            Sub()
                Using F = ShowForm1()
                    Find(Of RadioButton)(F, "rbData3").Checked = True
                    ' Typing into xAddress first shows that bClear also empties text the user
                    ' entered, not only what rbData3 filled.
                    Find(Of Control)(F, "xAddress").Text = "Rua"
                    Click(F, "bClear")
                    Assert.All({"xName", "xAddress", "xPCode", "xCity", "xRegion", "xCountry", "xLat", "xLng"}, Sub(N) Assert.Equal("", Box(F, N)))
                    ' bCulture shows one message box of two lines joined by vbCr, and Dialogs
                    ' closes it and returns its text.
                    Assert.Equal({"LanguageTag = pt-PT" & vbCr & "Dec.Separator = ,"}, Dialogs(Sub() Click(F, "bCulture")))
                    ' A request for 300 by 200 comes back as 600 by 500, so the form holds that as
                    ' its minimum size.
                    F.Size = New Drawing.Size(300, 200)
                    Assert.Equal(New Drawing.Size(600, 500), F.Size)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub LatLngKeyFilterAndTagBoxes()
        InCulture("en-US",
            Sub()
                Using F = ShowForm1()
                    Dim Lat = Find(Of Control)(F, "xLat")
                    ' Press only raises KeyPress and never types into the box, so each key here is
                    ' judged against an empty xLat. A leading minus, a digit, the en-US '.' and
                    ' backspace all pass, and xName lets a letter through.
                    Assert.Equal("-5.a" & ChrW(8), Press(Lat, "-"c) & Press(Lat, "5"c) & Press(Lat, "."c) & Press(Find(Of Control)(F, "xName"), "a"c) & Press(Lat, ChrW(8)))
                    ' A letter, or the decimal separator of another culture, is dropped and comes
                    ' back as Chr(0).
                    Assert.Equal(Chr(0), Press(Lat, "a"c))
                    Assert.Equal(Chr(0), Press(Lat, ","c))
                    ' With "38.5" already in the box, a second separator is dropped, and so is a
                    ' minus that would not be first.
                    Lat.Text = "38.5"
                    Assert.Equal(Chr(0), Press(Lat, "."c))
                    Assert.Equal(Chr(0), Press(Lat, "-"c))
                    Assert.Equal("7"c, Press(Find(Of Control)(F, "xLng"), "7"c))

                    ' Only tPlace2 gets a Leave event, yet both captions are expected to carry the
                    ' typed names in quotes.
                    Find(Of Control)(F, "tMyPlace").Text = "Home"
                    Find(Of Control)(F, "tPlace2").Text = "Office"
                    Leave(Find(Of Control)(F, "tPlace2"))
                    Assert.Equal({"Define 'Home'", "Define 'Office'"}, {Box(F, "bDefineMyPlace"), Box(F, "bDefinePlace2")})
                End Using
            End Sub)
        InCulture("pt-PT",
            Sub()
                Using F = ShowForm1()
                    Dim Lng = Find(Of Control)(F, "xLng")
                    ' Under pt-PT the rule is reversed: ',' passes and '.' is dropped.
                    Assert.Equal(","c, Press(Lng, ","c))
                    Assert.Equal(Chr(0), Press(Lng, "."c))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub ControlConversions()
        InCulture("en-US",
            Sub()
                Using F = ShowForm1()
                    Dim G = Map(F)
                    ' The element is upper-cased, its accents are dropped and its comma becomes a
                    ' space, so "Rua de São João, 5" turns into "RUA DE SAO JOAO  5" with two
                    ' spaces. Empty elements are skipped, and the rest are joined by ", ".
                    Assert.Equal("RUA DE SAO JOAO  5, LISBOA, PORTUGAL", G.PrepFullAddr({"Rua de São João, 5", "", "Lisboa", "", "Portugal"}))
                    ' Str2DSDot gives '.' in both cultures, while Str2DSCulture gives the current
                    ' culture's separator, as the pt-PT run below shows.
                    Assert.Equal("38.75", G.Str2DSDot("38,75"))
                    Assert.Equal("-9.14", G.Str2DSCulture("-9,14"))
                    ' For 38.7438882 the degrees are 38. Then 0.7438882 × 60 = 44.633 gives 44
                    ' minutes, and 0.633292 × 60 = 37.998 rounds to 38.00 seconds. A positive
                    ' latitude is N, and a negative longitude is W with its degrees padded to 09.
                    Assert.Equal("38° 44' 38.00'' N", G.Coord2DMS("38.7438882", True))
                    Assert.Equal("09° 08' 30.46'' W", G.Coord2DMS("-9.141795", False))
                    Assert.Equal("100° 30' 00.00'' E", G.Coord2DMS("100.5", False))
                    ' The whole number "5" gives an empty string instead of a DMS text.
                    Assert.Equal("", G.Coord2DMS("5", True))
                End Using
            End Sub)
        InCulture("pt-PT",
            Sub()
                Using F = ShowForm1()
                    Dim G = Map(F)
                    Assert.Equal("38.75", G.Str2DSDot("38,75"))
                    Assert.Equal("-9,14", G.Str2DSCulture("-9.14"))
                    ' Under pt-PT both the input and the seconds use ',', and the sign alone
                    ' chooses S or E.
                    Assert.Equal("38° 44' 38,00'' S", G.Coord2DMS("-38,7438882", True))
                    Assert.Equal("09° 08' 30,46'' E", G.Coord2DMS("9,141795", False))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub ListOfPointsShowsTenRows()
        Using F = ShowForm1()
            ' With nothing defined the list still has ten rows: MyPlace and Place2 marked "<not
            ' defined>", then eight numbered waypoints, each with an empty name, latitude,
            ' longitude and address.
            Assert.Equal({"MyPlace|<not defined>|||", "Place2|<not defined>|||",
                          "WayPoint 1||||", "WayPoint 2||||", "WayPoint 3||||", "WayPoint 4||||",
                          "WayPoint 5||||", "WayPoint 6||||", "WayPoint 7||||", "WayPoint 8||||"}, ListOfPoints(Map(F)))
        End Using
    End Sub
End Class
