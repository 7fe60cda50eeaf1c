<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the game's window as the program does (its Load runs on Show), and reaches the form's
''' private state, the shoe and the message boxes that a click opens.
''' </summary>
Public MustInherit Class Table
    Implements IDisposable

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
    Protected ReadOnly f As New PocketBJ.PocketBJ()
    Private ReadOnly ranks As New Queue(Of Integer)
    Private shown As Integer

    Protected Sub New()
        f.Show()
        Application.DoEvents()
        AddHandler f.pgbDeck.Invalidated, AddressOf NextCard
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Dispose()
    End Sub

    ''' <summary>The card matrix: row 0 the dealer, rows 1 to 3 the hands, column 0 the count.</summary>
    Protected Function Mat() As Byte(,)
        Return DirectCast(Field("MatGiocate"), Byte(,))
    End Function

    Protected Function Field(name As String) As Object
        Return GetType(PocketBJ.PocketBJ).GetField(name, Flags).GetValue(f)
    End Function

    Protected Sub SetField(name As String, value As Object)
        GetType(PocketBJ.PocketBJ).GetField(name, Flags).SetValue(f, value)
    End Sub

    Protected Function Run(name As String, ParamArray args() As Object) As Object
        Return GetType(PocketBJ.PocketBJ).GetMethod(name, Flags).Invoke(f, args)
    End Function

    ''' <summary>
    ''' Sets the shoe so that the next draws give these ranks (1 ace to 13 king) in order: before
    ''' each draw only that rank's slots are free. The last rank repeats.
    ''' </summary>
    Protected Sub Feed(ParamArray cards() As Integer)
        ranks.Clear()
        For Each card In cards
            ranks.Enqueue(card)
        Next
        shown = -1
        NextCard(Nothing, Nothing)
    End Sub

    ''' <summary>Each draw lowers the deck bar, which then sets the shoe for the next one.</summary>
    Private Sub NextCard(sender As Object, e As EventArgs)
        If ranks.Count = 0 OrElse f.pgbDeck.Value = shown Then Return
        shown = f.pgbDeck.Value
        Dim rank = If(ranks.Count > 1, ranks.Dequeue(), ranks.Peek()) Mod 13
        Dim shoe = DirectCast(Field("InsiemeMazzi"), Boolean())
        For i = 0 To shoe.Length - 1
            shoe(i) = (i Mod 52 + 1) Mod 13 = rank
        Next
    End Sub

    ''' <summary>Runs a click that opens a message box, closes the box and gives back its text.</summary>
    Protected Function Answer(click As Action) As String
        Dim text As String = Nothing
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick,
                Sub()
                    For Each box As Form In Application.OpenForms
                        If box Is f Then Continue For
                        text = CStr(box.GetType().GetField("msgbox_text", Flags).GetValue(box))
                        box.Close()
                        Exit For
                    Next
                End Sub
            t.Start()
            click()
        End Using
        Return text
    End Function

    Protected Sub Bet(amount As Integer)
        For i = 6 To amount
            f.P1Bt.PerformClick()
        Next
    End Sub
End Class
