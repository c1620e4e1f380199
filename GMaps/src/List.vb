Public Class List
    ' LoadPlace - One row per call: Point, Name, Latitude, Longitude, Address...
    Public Sub LoadPlace(ByVal iPt As Array)
        lvPoints.Items.Add(New ListViewItem(CType(iPt, String())))
    End Sub
End Class
