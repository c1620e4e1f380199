' Drives the forms through their controls' own events, as a click, a key or leaving a box would,
' and answers the modal forms (message boxes, List of Points) that an action opens.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Ui
    Public Function Find(Of T As Control)(ByVal Parent As Control, ByVal Name As String) As T
        Return CType(Parent.Controls.Find(Name, True)(0), T)
    End Function

    Public Function Box(ByVal Parent As Control, ByVal Name As String) As String
        Return Find(Of Control)(Parent, Name).Text
    End Function

    Private Sub Raise(ByVal Ctl As Control, ByVal OnEvent As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(OnEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ctl, {e})
    End Sub

    Public Sub Click(ByVal Parent As Control, ByVal Name As String)
        Raise(Find(Of Control)(Parent, Name), "OnClick", EventArgs.Empty)
    End Sub

    ' The key that the box's KeyPress handlers let through, Chr(0) when dropped.
    Public Function Press(ByVal Box As Control, ByVal Key As Char) As Char
        Dim e As New KeyPressEventArgs(Key)
        Raise(Box, "OnKeyPress", e)
        Return e.KeyChar
    End Function

    Public Sub Leave(ByVal Box As Control)
        Raise(Box, "OnLeave", EventArgs.Empty)
    End Sub

    ' Runs Action, closing each modal form that it opens: a message box gives its text, any other
    ' form is handed to Look first.
    Public Function Dialogs(ByVal Action As Action, Optional ByVal Look As Action(Of Form) = Nothing) As List(Of String)
        Dim Seen As New List(Of String), Done As New HashSet(Of Form)
        Dim Closer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler Closer.Tick,
            Sub()
                For Each Fm In Application.OpenForms.Cast(Of Form).Where(Function(F) F.Modal AndAlso Done.Add(F)).ToList()
                    Dim Message = Fm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If Message IsNot Nothing Then Seen.Add(CStr(Message.GetValue(Fm))) Else Look?.Invoke(Fm)
                    Fm.Close()
                Next
            End Sub
        Closer.Start()
        Try
            Action()
        Finally
            Closer.Dispose()
        End Try
        Return Seen
    End Function

    Public Sub InCulture(ByVal Name As String, ByVal Action As Action)
        Dim Before = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo(Name)
        Try
            Action()
        Finally
            Thread.CurrentThread.CurrentCulture = Before
        End Try
    End Sub

    ' GMapsTest's window, shown, with its GMaps control.
    Public Function ShowForm1() As GMaps_Test.Form1
        Dim F As New GMaps_Test.Form1
        F.Show()
        Application.DoEvents()
        Return F
    End Function

    ' The rows of the List form that the control's "List of Points" button opens, columns joined by "|".
    Public Function ListOfPoints(ByVal G As GMaps.GMaps) As List(Of String)
        Dim Rows As New List(Of String)
        Dialogs(Sub() Click(G, "bListP"),
                Sub(Fm) Rows.AddRange(From Row In Find(Of ListView)(Fm, "lvPoints").Items.Cast(Of ListViewItem)
                                      Select String.Join("|", From Cell In Row.SubItems.Cast(Of ListViewItem.ListViewSubItem) Select Cell.Text)))
        Return Rows
    End Function

    Public Function Map(ByVal F As Form) As GMaps.GMaps
        Return Find(Of GMaps.GMaps)(F, "GMaps1")
    End Function
End Module
