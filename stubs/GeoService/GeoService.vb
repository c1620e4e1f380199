' Stand-in for the web geocoding service, which this machine cannot reach: a small HTTP server on
' 127.0.0.1 (port as the argument) that answers GET /maps/api/geocode/xml with address= or
' latlng= from places.txt beside it, a place a line: formatted address|lat|lng|location_type.
' Programs reach it through the proxy setting http_proxy=http://127.0.0.1:<port>.
Module GeoService
    Private ReadOnly Places As New List(Of String())

    Sub Main(ByVal Args() As String)
        For Each Line In IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "places.txt"))
            If Line.Trim > "" Then Places.Add(Line.Split("|"c))
        Next
        Dim Listener As New TcpListener(IPAddress.Loopback, CInt(Args(0)))
        Listener.Start()
        Do
            Using Client = Listener.AcceptTcpClient(), Stream = Client.GetStream()
                Dim Reader As New IO.StreamReader(Stream)
                ' Through a proxy the request line carries the absolute URL.
                Dim Line = Reader.ReadLine()
                If Line Is Nothing Then Continue Do
                Dim Target As New Uri(New Uri("http://127.0.0.1/"), Line.Split(" "c)(1))
                Do While Reader.ReadLine() > "" : Loop
                Dim Status = "200 OK", Body = ""
                ' Unlike the public geocoding service, which can list several results, each with
                ' address components and types, this answers with at most one result that holds
                ' only the formatted address, the location and the location type.
                If Target.AbsolutePath = "/maps/api/geocode/xml" Then Body = Answer(Target.Query) Else Status = "404 Not Found"
                Dim Bytes = Text.Encoding.UTF8.GetBytes(Body)
                Dim Head = Text.Encoding.ASCII.GetBytes("HTTP/1.1 " & Status & vbCrLf & "Content-Type: text/xml; charset=utf-8" & vbCrLf &
                                                        "Content-Length: " & Bytes.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                Stream.Write(Head, 0, Head.Length)
                Stream.Write(Bytes, 0, Bytes.Length)
            End Using
        Loop
    End Sub

    Private Function Answer(ByVal Query As String) As String
        Dim Found As String() = Nothing
        For Each Pair In Query.TrimStart("?"c).Split("&"c)
            Dim Value = Uri.UnescapeDataString(Pair.Substring(Pair.IndexOf("="c) + 1).Replace("+", " "))
            If Pair.StartsWith("address=") Then Found = FindAddress(Value)
            If Pair.StartsWith("latlng=") Then Found = FindNearest(Value)
        Next
        ' A query with neither address= nor latlng= gets ZERO_RESULTS here, whereas the public
        ' service answers INVALID_REQUEST when both are missing.
        Return <GeocodeResponse>
                   <status><%= If(Found Is Nothing, "ZERO_RESULTS", "OK") %></status>
                   <%= If(Found Is Nothing, Nothing,
                       <result>
                           <formatted_address><%= Found(0) %></formatted_address>
                           <geometry>
                               <location><lat><%= Found(1) %></lat><lng><%= Found(2) %></lng></location>
                               <location_type><%= Found(3) %></location_type>
                           </geometry>
                       </result>) %>
               </GeocodeResponse>.ToString()
    End Function

    ' The first place whose address holds every word of the query.
    Private Function FindAddress(ByVal Address As String) As String()
        Dim Wanted = Words(Address)
        If Wanted.Length = 0 Then Return Nothing
        Return Places.FirstOrDefault(Function(P) Wanted.All(Function(W) Words(P(0)).Contains(W)))
    End Function

    ' Upper case, accents dropped and punctuation made spaces, as the control's GeoStr does.
    Private Function Words(ByVal Phrase As String) As String()
        Dim Plain As New Text.StringBuilder
        For Each C In Phrase.ToUpperInvariant().Normalize(Text.NormalizationForm.FormD)
            If Char.IsLetterOrDigit(C) Then
                Plain.Append(C)
            ElseIf CharUnicodeInfo.GetUnicodeCategory(C) <> UnicodeCategory.NonSpacingMark Then
                Plain.Append(" "c)
            End If
        Next
        Return Plain.ToString().Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ' The nearest place by great-circle distance, within 1 km.
    Private Function FindNearest(ByVal LatLng As String) As String()
        Dim Parts = LatLng.Split(","c), Lat As Double, Lng As Double
        If Parts.Length <> 2 OrElse Not (Double.TryParse(Parts(0), NumberStyles.Float, CultureInfo.InvariantCulture, Lat) And
                                         Double.TryParse(Parts(1), NumberStyles.Float, CultureInfo.InvariantCulture, Lng)) Then Return Nothing
        Dim Best As String() = Nothing, BestKm As Double = 1
        For Each P In Places
            Dim Km = Distance(Lat, Lng, Double.Parse(P(1), CultureInfo.InvariantCulture), Double.Parse(P(2), CultureInfo.InvariantCulture))
            If Km <= BestKm Then Best = P : BestKm = Km
        Next
        Return Best
    End Function

    Private Function Distance(ByVal Lat1 As Double, ByVal Lng1 As Double, ByVal Lat2 As Double, ByVal Lng2 As Double) As Double
        Dim R = Math.PI / 180
        Dim H = Math.Sin((Lat2 - Lat1) * R / 2) ^ 2 + Math.Cos(Lat1 * R) * Math.Cos(Lat2 * R) * Math.Sin((Lng2 - Lng1) * R / 2) ^ 2
        Return 2 * 6371 * Math.Asin(Math.Sqrt(H))
    End Function
End Module
