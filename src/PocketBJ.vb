Public Class PocketBJ

#Region "Dichiarazioni"
    ''' <summary>
    ''' Row index into MatGiocate and the perchi value of VisualizzaCarta.
    ''' </summary>
    Private Enum Giocatore
        Banco = 0
        Cl1 = 1
        Cl2 = 2
        Cl3 = 3
    End Enum
#End Region

#Region "Constant"
    ''' <summary>
    ''' The result passed to ProssimoGiocatore. finito makes the dealer play only when some hand has
    ''' StandConst.
    ''' </summary>
    Private Enum ProssimoConst
        BjConst = 1
        SpallatoConst = 2
        StandConst = 3
    End Enum
#End Region

#Region "self defined constant values"
    ''' <summary>
    ''' Always passed with fronte False, so only the back is drawn.
    ''' </summary>
    Const Schiena As Byte = 105
    Const BJ As Byte = 21
    ''' <summary>
    ''' Added to a soft total's low value, so 37 means 7 or 17.
    ''' </summary>
    Const OFFSET As Short = 30
    Const NumMazzi As Short = 6
    Const NumCartePerMazzo As Short = 52
    ''' <summary>
    ''' 52 * 6 = 312 cards, also the deck bar's maximum.
    ''' </summary>
    Const NumCarteTot As Short = NumCartePerMazzo * NumMazzi
#End Region

#Region "Variabili globali"
    ''' <summary>
    ''' These flags record which bet buttons come back on after a hand.
    ''' </summary>
    Private mblnM10Bt As Boolean
    Private mblnM1Bt As Boolean
    Private mblnP10Bt As Boolean
    Private mblnP1Bt As Boolean
    Private mCarta As Carta
    'Oggetto graph
    Private mgx As System.Drawing.Graphics
    'Font per le carte e font per il tot
    Private mFont As System.Drawing.Font
    Private mFontRis As System.Drawing.Font
    Private mFontIns As System.Drawing.Font
    'e alle font anche i colori
    Private mBrushWhite As System.Drawing.Brush
    Private mBrushRed As System.Drawing.Brush
    Private mBrushBlack As System.Drawing.Brush
    Private mBrushRoyalBlue As System.Drawing.Brush
    Private mBrushDarkBlue As System.Drawing.Brush
    Private mBrushGold As System.Drawing.Brush
    Private mBrushBrown As System.Drawing.Brush
    Private mBrushYellow As System.Drawing.Brush

    'Posizioni carte x Banco(Y costante)
    Private BancoX As Short, BancoY As Short
    'Posizioni carte per giocatori il terzo e costante h.
    Private Cliente1X As Short, Cliente1Y As Short
    Private Cliente2X As Short, Cliente2Y As Short
    Private Cliente3X As Short, Cliente3Y As Short

    'per disegnare i gap fra le carte
    Const Gaporizzontale As Byte = 33
    Const Gapverticale As Byte = 17

    'Per sapere se sta venendo la scoperta delle carte banco
    Private DueCarte As Boolean
    ''' <summary>
    ''' PrimaScoperta is set once the dealer's hidden card is shown, which also tells
    ''' DoubleDowncmd_Click that the round is over.
    ''' </summary>
    Private PrimoDeal As Boolean
    Private PrimaScoperta As Boolean
    ''' <summary>
    ''' Paga is 1 when hand 1 has a blackjack and 0 otherwise.
    ''' </summary>
    Private Paga As Short

    'Matrice dove vengono giocate le carte
    ' Up to 21 cards a hand (21 aces), after the count and before the total.
    Dim MatGiocate(3, 22) As Byte
    Dim GiocAttuale As Byte

    'Per controllare le carte estratte e quelle disponibili
    Dim InsiemeMazzi(NumCarteTot - 1) As Boolean
    ''' <summary>
    ''' FirstSplit means hand 2 is in play, and SecondSplit means hand 3 is.
    ''' </summary>
    Dim FirstSplit As Boolean
    Dim SecondSplit As Boolean

#End Region

#Region "win declarations"
    <StructLayout(LayoutKind.Sequential)>
    Public Class ProcessInfo
        Public hProcess, hThread As IntPtr
        Public ProcessId, ThreadId As Integer
    End Class
    Declare Function CreateProcess Lib "CoreDll.dll" _
    (ByVal imageName As String, _
    ByVal cmdLine As String, _
    ByVal lpProcessAttributes As IntPtr, _
    ByVal lpThreadAttributes As IntPtr, _
    ByVal boolInheritHandles As Integer, _
    ByVal dwCreationFlags As Integer, _
    ByVal lpEnvironment As IntPtr, _
    ByVal lpszCurrentDir As IntPtr, _
    ByVal si As Byte(), _
    ByVal pi As ProcessInfo) As Integer
    Declare Function WaitForSingleObject Lib "CoreDll.dll" (ByVal Handle As IntPtr, ByVal Wait As Integer) As Integer
    Declare Function GetLastError Lib "CoreDll.dll" () As Integer
    Declare Function CloseHandle Lib "CoreDll.dll" (ByVal Handle As IntPtr) As Integer
#End Region

#Region "start"
    Public Shared Sub Main()
        Application.Run(New PocketBJ())
    End Sub
#End Region

#Region "gestione click sui pannelli"
    ''' <summary>
    ''' RemoveAt(0) repeated Count times empties each panel, because each removal shifts the later
    ''' controls down.
    ''' </summary>
    Private Sub PulisciPannelli()
        On Error Resume Next
        mgx.Clear(BackColor)
        On Error GoTo 0
        Dim i As Integer
        For i = 0 To pnlDealer.Controls.Count - 1
            pnlDealer.Controls.RemoveAt(0)
        Next
        For i = 0 To pnlCl1.Controls.Count - 1
            pnlCl1.Controls.RemoveAt(0)
        Next
        For i = 0 To pnlCl2.Controls.Count - 1
            pnlCl2.Controls.RemoveAt(0)
        Next
        For i = 0 To pnlCl3.Controls.Count - 1
            pnlCl3.Controls.RemoveAt(0)
        Next
    End Sub
#End Region

#Region "DaiCarta   dai i primi 4 pezzetti"
    Private Sub prime4()

        'Prime carte al procedura DaiCarta 
        DaiCarta(InsiemeMazzi, MatGiocate, 1)
        DaiCarta(InsiemeMazzi, MatGiocate, 0)
        DaiCarta(InsiemeMazzi, MatGiocate, 1)
        If DueCarte Then DaiCarta(InsiemeMazzi, MatGiocate, 0)

    End Sub
#End Region

#Region "DoubleDown"
    ''' <summary>
    ''' Doubles the current hand's bet, takes the extra from TotSoldi and deals exactly one card.
    ''' </summary>
    Private Sub DoubleDowncmd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DoubleDowncmd.Click
        Dim GiocDoppio As Giocatore
        'GiocDoppio serve per verificare il giocatore
        GiocDoppio = GiocAttuale
        ' The extra stake equals the current bet, so the cash check is against the bet and not
        ' twice it.
        If VettPuntate(GiocAttuale) > TotSoldi Then
            MsgBox("Not enough cash to DoubleDown!", MsgBoxStyle.Exclamation, "Pocket BJ")
            Exit Sub
        Else
            TotSoldi -= VettPuntate(GiocAttuale)
            DisegnaTot()
            VettPuntate(GiocAttuale) = VettPuntate(GiocAttuale) * 2
            DisegnaFiche(GiocAttuale, VettPuntate(GiocAttuale))
            Hitcmd_Click(Hitcmd, New System.EventArgs)
            ' Hitcmd_Click may already have moved on, because a bust or 21 calls
            ' ProssimoGiocatore. Standing is needed only while the same hand is active and the
            ' round has not been revealed; otherwise the round would be settled twice.
            If GiocDoppio = GiocAttuale Then
                If Not PrimaScoperta Then Standcmd_Click(Standcmd, New System.EventArgs)
            End If
        End If
    End Sub

    Private Sub PocketBJ_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        'Inizializza che ci sono le due carte al banco
        DueCarte = True
        LeggiConfig()

        InizializzaPuntate()
        If PuntatAtt = PuntataMin Then
            M1Bt_Click(M1Bt, New System.EventArgs)
        ElseIf PuntatAtt = PuntataMax Then
            P1Bt_Click(P1Bt, New System.EventArgs)
        End If
        DisegnaFiche(5, PuntatAtt)
        InizializzaSuono()
        InizializzaPartita()

    End Sub
    Private Sub InizializzaSuono()
        BjSnd = True
        Snd21 = True
        PushSnd = True
        BustSnd = True
        PwSnd = True
        DwSnd = True
        ShufSnd = True
        InsSnd = True
    End Sub
    Private Sub InizializzaMat(ByRef matrice(,) As Byte)
        Dim row As Byte, col As Byte
        For row = 0 To 3
            For col = 0 To 22
                matrice(row, col) = 0
            Next col
        Next row
    End Sub
    Private Sub InizializzaVett(ByRef vettbool() As Boolean)

        'Inizializzo a true
        Dim i As Short
        For i = 0 To NumCarteTot - 1
            vettbool(i) = True
        Next i

    End Sub
    ''' <summary>
    ''' Starts a new game with 1000 chips and a fresh silent shuffle. Its first run also creates mgx
    ''' and the fonts and brushes that card drawing needs, so it must run before any card is drawn.
    ''' </summary>
    Private Sub InizializzaPartita()
        'Randomize ciò serve per togliere l'effetto ripetitivo dello Rnd
        Randomize()
        TotSoldi = 1000
        DisegnaTot()

        FirstSplit = False
        SecondSplit = False

        PrimoDeal = True
        ' Keeps Mescola quiet for this shuffle.
        RumoreMescola = False
        Mescola(InsiemeMazzi)
        RumoreMescola = True

        BottoniIniziali()
        CommentoStb.ForeColor = Color.Navy

        'Classe carta che gestisce tutte le carte in gioco
        mCarta = New Carta

        'Quest'istruzione server per togliere il punto dopo le cifre del tot.
        lblBet3.Text = ""
        lblBet2.Text = ""
        lblBet1.Text = ""
        lblBetIns.Text = ""
        ClLbl.Text = ""
        Cllbl2.Text = ""
        Cllbl3.Text = ""
        BancoLbl.Text = ""

        'Eseguo il bringtofront per essere sicuro che il pannello con la scritta Welcome si veda
        pnlWelcome.BringToFront()
        pnlWelcome.Visible = True

        ' A new game keeps the ones made by the first.
        If mgx IsNot Nothing Then Exit Sub

        'Creo l'oggetto Graph            
        mgx = Me.CreateGraphics

        mFont = New Font("Verdana", 9, FontStyle.Bold)
        mFontRis = New Font("Trebuchet MS", 12, FontStyle.Bold)
        mFontIns = New Font("Verdana", 8.25, FontStyle.Bold)

        'colori per le font
        mBrushWhite = New SolidBrush(Color.White)
        mBrushRed = New SolidBrush(Color.Red)
        mBrushBlack = New SolidBrush(Color.Black)
        mBrushRoyalBlue = New SolidBrush(Color.RoyalBlue)
        mBrushDarkBlue = New SolidBrush(Color.DarkBlue)
        mBrushGold = New SolidBrush(Color.Gold)
        mBrushBrown = New SolidBrush(Color.Brown)
        mBrushYellow = New SolidBrush(Color.Yellow)

    End Sub
    Private Sub BottoniIniziali()

        Dealcmd.Enabled = True
        Hitcmd.Enabled = False
        Standcmd.Enabled = False
        If Insurancecmd.Enabled Then
        End If
        Insurancecmd.Enabled = False
        DoubleDowncmd.Enabled = False
        Splitcmd.Enabled = False

    End Sub
    ''' <summary>
    ''' Sets the buttons for a fresh two-card hand. Split needs two cards of equal value, so K and
    ''' 10 may split. It is refused after the second split because only three hand rows exist.
    ''' </summary>
    Private Sub BottoniNormali(ByRef mat(,) As Byte, ByVal Giocatore As Byte)

        'Si deve verificare se si deve abilitare o meno il Bottone Split        
        If Converti(mat(Giocatore, 1)) = Converti(mat(Giocatore, 2)) And Not SecondSplit Then
            Splitcmd.Enabled = True
        Else
            Splitcmd.Enabled = False
        End If

        Dealcmd.Enabled = False
        Hitcmd.Enabled = True
        Standcmd.Enabled = True

        If mnu91011.Checked Then
            ' Under 9,10,11 the test uses the ace-as-one total. A soft hand stored as 39 to 41
            ' (low total 9 to 11) qualifies along with a hard 9 to 11.
            If (mat(GiocAttuale, 0) = 2) And ((CasellaSomma(MatGiocate, GiocAttuale) >= 9 And CasellaSomma(MatGiocate, GiocAttuale) <= 11) Or (CasellaSomma(MatGiocate, GiocAttuale) >= 39 And CasellaSomma(MatGiocate, GiocAttuale) <= 41)) Then
                DoubleDowncmd.Enabled = True
            Else
                DoubleDowncmd.Enabled = False
            End If
        Else
            ' Any Two allows doubling whenever a new hand starts; Hitcmd_Click turns it off after
            ' the first hit.
            DoubleDowncmd.Enabled = True
        End If

        If Insurancecmd.Enabled Then
            PulisciInsAvailable()
        End If
        Insurancecmd.Enabled = False

    End Sub
    ''' <summary>
    ''' Reads column n+1; on an empty row that is column 1, which InizializzaMat sets to 0.
    ''' </summary>
    Private Function CasellaSomma(ByRef mat(,) As Byte, ByVal chi As Byte) As Byte
        'Serve per alleggerie il codice per chi chiede somme
        CasellaSomma = mat(chi, mat(chi, 0) + 1)
    End Function
    ''' <summary>
    ''' With fine False it shows both totals during play. With fine True it shows the best total
    ''' with -Bust, or -BJ for hand 1 on two unsplit cards. chi = -1 means the current hand. Row 0
    ''' falls to ClLbl, so the dealer's label is set elsewhere.
    ''' </summary>
    Private Sub AggiornaSomma(ByVal fine As Boolean, Optional ByVal chi As Giocatore = -1)

        'se la somma è stata fatta 
        ' in questo modo la Somma sarà tutta dal giocatore attuale (Giocatore) 
        ' altrimenti se è la prima somma 
        'cioè se non è stata ancora finita la somma completa 
        'la somma è sul giocatore precedente (GiocAttuale)

        Dim Lbl As Label
        Dim Quel As Giocatore

        If chi = -1 Then
            Quel = GiocAttuale
        Else
            Quel = chi
        End If

        'si verifica qual'è la label da aggiornare
        Select Case Quel
            Case 1 : Lbl = ClLbl
            Case 2 : Lbl = Cllbl2
            Case 3 : Lbl = Cllbl3
            Case Else : Lbl = ClLbl
        End Select

        'Aggiornamento somma
        If fine Then
            'Scrive a schermo la somma aggiornata
            Lbl.Text = Str(RisPiuAlto(Quel))
            If CInt(Lbl.Text) > BJ Then
                Lbl.Text = Lbl.Text & "-Bust"
            ElseIf CInt(Lbl.Text) = BJ And MatGiocate(Quel, 0) = 2 And Quel = 1 And Not FirstSplit Then
                Lbl.Text = Lbl.Text & "-BJ"
            End If
        Else
            Lbl.Text = DoppiaSomma(CasellaSomma(MatGiocate, Quel))
        End If

    End Sub
#End Region

    ''' <summary>
    ''' A blackjack needs exactly 21 on two cards with no split, so only hand 1 on the deal can have
    ''' one. It ends the hand at once through ProssimoGiocatore and sets Paga for the 5/2 return in
    ''' GuardaChiHaVinto.
    ''' </summary>
    Private Function VerificaBj(ByRef matrice(,) As Byte, ByVal chi As Byte) As Boolean

        If CasellaSomma(matrice, chi) = BJ And MatGiocate(chi, 0) = 2 And Not FirstSplit Then
            If BjSnd Then
                On Error Resume Next
                sndPlaySound("suoni\bj.wav", 0)
                On Error GoTo 0
            End If
            Paga = 1
            ProssimoGiocatore(ProssimoConst.BjConst)
            VerificaBj = True
        Else
            ' Every other check resets Paga, so a split hand never keeps the bonus.
            Paga = 0
        End If

    End Function
    ''' <summary>
    ''' Records how the current hand ended and moves on. Play passes to hand 2 only after the first
    ''' split and to hand 3 only after the second; otherwise the round is settled.
    ''' </summary>
    Private Sub ProssimoGiocatore(ByVal risul As Byte)

        '31/10/04 
        'saltava a considerare il risultato considerava anche il risultato
        'dell' giocatore appena dopo l' attuale 
        'cioè 0 1 invece che 1 2
        'se è un giocatore alla volta, quindi NON è il primo
        'considerava il risultato del giocatore prima di quello che doveva esserci
        '

        Static a(3) As Byte

        'Scelgo il giocatore partendo dal banco andando verso l'ultimo giocatore
        a(GiocAttuale) = risul 'e memorizzo il risultato 

        'se NON è il giocatore iniziale
        If GiocAttuale = 1 And FirstSplit Or GiocAttuale = 2 And SecondSplit Then
            ' The next hand came from a split, so it gets its own total label, blackjack check and
            ' buttons.
            GiocAttuale = GiocAttuale + 1
            PosizionaTot()
            If Not VerificaBj(MatGiocate, GiocAttuale) Then
                'Se non c'è stato un blackjack si torna alle normali operazioni
                BottoniNormali(MatGiocate, GiocAttuale)
            Else
                'Se si invia alla procedura di verificatot
                verificatot(GiocAttuale)
            End If
        Else
            ' a() is Static, so it keeps every hand's result until the round is settled. It is
            ' cleared here for the next round, and index 0 is never read.
            finito(a(1), a(2), a(3))
            a(1) = 0 : a(2) = 0 : a(3) = 0
        End If

    End Sub
    Private Sub PosizionaTot()

        AggiornaSomma(False)

        Select Case GiocAttuale
            Case 1
                PostoCl1.ForeColor = Color.Yellow
                PostoCl2.ForeColor = Color.Black
                PostoCl3.ForeColor = Color.Black
            Case 2
                PostoCl1.ForeColor = Color.Black
                PostoCl2.ForeColor = Color.Yellow
                PostoCl3.ForeColor = Color.Black
            Case 3
                PostoCl1.ForeColor = Color.Black
                PostoCl2.ForeColor = Color.Black
                PostoCl3.ForeColor = Color.Yellow
        End Select

    End Sub
    ''' <summary>
    ''' Turns a stored total into display text. Soft totals show both values, so 37 gives " 7/ 17 ",
    ''' because Str pads non-negative numbers with a space.
    ''' </summary>
    Private Function DoppiaSomma(ByVal tot As Short) As String

        If tot > 30 Then
            ' 62 minus OFFSET would give 32, so the pair of aces needs its own text.
            If tot = 62 Then
                DoppiaSomma = "2/12" & " "
            Else
                DoppiaSomma = Str(tot - OFFSET) & "/" & Str(tot - OFFSET + 10) & " "
            End If
        Else
            DoppiaSomma = Str(tot) & " "
        End If

    End Function

    ''' <summary>
    ''' Returns the running total. A hand with an ace that can still count as 11 is stored as its
    ''' ace-as-one total plus OFFSET (30), and a pair of aces is stored as 62. Example: a lone ace
    ''' is 31 (1/11), ace and 6 is 37 (7/17), two aces are 62 (2/12).
    ''' </summary>
    Private Function Somma(ByVal tot As Short, ByVal newcard As Short) As Short
        'classica somma

        'somma con gestione delle doppie due carte caso 1 e caso 12            
        If tot = 62 Then
            tot = tot + newcard - OFFSET
        ElseIf newcard = 1 Then
            Select Case tot
                ' An ace on a total under 10 makes the hand soft, so 6 becomes 37. A total of 31
                ' can only be one ace, so a second ace makes 62.
                Case Is < 10, 31
                    tot = tot + OFFSET + 1
                ' An ace on exactly 10 is a hard 21, so it is stored as 21 and never as 41.
                Case 10
                    tot = tot + 11 '11 per fare 21
                ' An ace on a hard 11 or more can only count as 1. On a soft total it adds 1 and
                ' the hand stays soft.
                Case 11 To 30, Is > 31
                    tot = tot + 1
                Case Else
                    MsgBox("che cavolo è successo")
            End Select
        Else
            tot = tot + newcard
        End If

        ' A soft 21 collapses to a plain 21, so blackjack checks and comparisons see 21.
        If tot = 41 Then tot = 21
        ' Once the ace-as-one total passes 11 the ace must count as 1 and the offset is dropped:
        ' 37 plus 6 is 43, stored as 13.
        If tot > 41 And tot <> 62 Then tot = tot - OFFSET

        'restituisco il valore sul nome della funzione       
        Somma = tot

    End Function
    ''' <summary>
    ''' The code Mod 13 gives the rank. 1 is an ace counted as 1 here. 11, 12 and 0 (a multiple of
    ''' 13, drawn as K) count 10, so 26 gives 10.
    ''' </summary>
    Private Function Converti(ByVal card As Byte) As Short
        'Converte la carta in numero da sommare(es J J=10)

        Converti = (card Mod 13)

        If Converti > 10 Or Converti = 0 Then Converti = 10

    End Function
    ''' <summary>
    ''' Picks a random unused slot of the 312-card shoe. If the slot is taken, it walks toward one
    ''' end and reverses once there. If it then runs off the other end, every card is used, so the
    ''' shoe is reshuffled and the draw retried. The walk direction flips on every call.
    ''' </summary>
    Private Function EstraiCarta(ByRef vettorecarte() As Boolean) As Short

        Dim Rip As Boolean
        Dim Indice As Short

        Static Incremento As Short
        Dim Fine As Boolean

        Rip = False
        Fine = False

        If Incremento = 0 Then
            Incremento = 1
        End If

        Incremento = -Incremento
        Randomize()

        Indice = Int(NumCarteTot * Rnd())
        Do While Not (Fine = True) And Not (vettorecarte(Indice))
            Indice = Indice + Incremento
            If Indice < 0 Or Indice > NumCarteTot - 1 Then
                If Rip Then
                    Fine = True
                    Incremento = -Incremento
                    Indice = Indice + Incremento
                Else
                    Incremento = -Incremento
                    Rip = True
                    Indice = Indice + Incremento
                End If
            End If
        Loop

        ' Mescola marks every slot free, so the retry always finds a card.
        If Fine Then
            Mescola(vettorecarte)
            EstraiCarta = EstraiCarta(vettorecarte)
        Else
            vettorecarte(Indice) = False
            EstraiCarta = Indice
        End If

    End Function
    Private Sub DaiCarta(ByRef mazzi() As Boolean, ByRef mat(,) As Byte, ByVal Giocat As Byte)

        Dim codice As Byte
        Dim Fronte As Boolean
        Fronte = True

        'In base al codice estratto e trasformato in raggruppamenti di 13 (0-12)(13-25)(26-38)(39-51)...
        codice = Codifica(EstraiCarta(mazzi))

        'Cambia la barra della percentuale
        pgbDeck.Value -= 1

        'Segna sulla matrice che sono state date le carte
        mat(Giocat, 0) += 1
        ' The count is raised first, so the old total is read from the old column n before the new
        ' card code overwrites it. Example: with one card, column 1 is the code and column 2 the
        ' total; after the second card, column 2 is the code and column 3 the new total.
        mat(Giocat, mat(Giocat, 0) + 1) = Somma(mat(Giocat, mat(Giocat, 0)), Converti(codice))
        mat(Giocat, mat(Giocat, 0)) = codice

        ' With DueCarte set, the dealer's first card is dealt face down.
        If Giocat = 0 And mat(Giocat, 0) = 1 And DueCarte Then
            Fronte = False
        End If

        If Fronte Then
            'Visualizza la carta dato il numero di carta X codice del giocatore...
            VisualizzaCarta(Giocat, codice, mat(Giocat, 0) - 1, Fronte)
        Else
            'Visualizza che il banco non mostra nulla...
            VisualizzaCarta(Giocat, Schiena, mat(Giocat, 0) - 1, Fronte)
        End If

        'Aggiorna somma
        If Not Giocat = 0 Then AggiornaSomma(False)

    End Sub
    ''' <summary>
    ''' All six decks map onto the same 52 codes. Slot index Mod 52 plus 1 gives 1 to 52, so slot 60
    ''' gives 9.
    ''' </summary>
    Private Function Codifica(ByVal carta As Short) As Byte
        'Consente di trasformare il numero della carta estratta nei numeri da 1 a 52

        Codifica = (carta Mod 52) + 1

    End Function
    ''' <summary>
    ''' Marks all 312 slots free and refills the deck bar. The sound plays only while RumoreMescola
    ''' is set, and InizializzaPartita clears it for its start-up shuffle.
    ''' </summary>
    Private Sub Mescola(ByRef vettbool() As Boolean)

        'Faccio partire il rumore di mescolamento solo se il RumoreMescola è True
        If RumoreMescola And ShufSnd Then
            On Error Resume Next
            sndPlaySound("suoni\shuffle.wav", 0)
            On Error GoTo 0
        End If

        InizializzaVett(vettbool)

        'PB
        pgbDeck.Maximum = NumCarteTot 'Massimo valore 312
        pgbDeck.Value = NumCarteTot

    End Sub
    Private Sub VisualizzaCarta(ByVal perchi As Byte, ByVal numcodice As Byte, ByVal numcartedate As Byte, ByVal fronte As Boolean)

        'Chi? 0=Banco  1=Cl1  2=Cl2 3=Cl3 
        'fronte False=carta girata, mostrare la schiena della carta
        'numcodice Numero di carta: 0 fiori 1 - 13, cuori 14-26, picche 27-39, quadri 40-52

        Dim Pan As Panel
        Dim posX, PosY As Short

        'Caso in cui chi =0 è il banco
        'negli altri casi è uno dei giocatori, altrimenti il giocatore non esiste
        Select Case perchi
            Case 0  'Banco
                posX = BancoX + (CShort(numcartedate) * Gaporizzontale)
                PosY = BancoY
                Pan = pnlDealer
            Case 1  'Cliente 1
                posX = Cliente1X
                PosY = Cliente1Y + (CShort(numcartedate) * Gapverticale)
                Pan = pnlCl1
            Case 2  'cliente 2
                posX = Cliente2X
                PosY = Cliente2Y + (CShort(numcartedate) * Gapverticale)
                Pan = pnlCl2
            Case 3  'Cliente 3
                posX = Cliente3X
                PosY = Cliente3Y + (CShort(numcartedate) * Gapverticale)
                Pan = pnlCl3
            Case Else
                MsgBox("il case è sbagliato")
        End Select

        DisegnaCarta(Pan, numcodice, posX, PosY, fronte)

    End Sub
    ''' <summary>
    ''' Draws onto the form at the panel's offset; the panels stay hidden and only supply the
    ''' position. A face is the 16x16 suit image chosen by (code - 1) \ 13, which gives 0 to 3, plus
    ''' a 16x16 white box holding the rank. A back is a 32x16 block.
    ''' </summary>
    Private Sub DisegnaCarta(ByRef Pannello As Panel, ByVal numcodice As Short, ByVal PosX As Integer, ByVal PosY As Integer, ByVal Fronte As Boolean)

        Dim ColoreScritta As Brush
        Dim ValoreX As String

        'Cambia il colore della scritta
        If Fronte Then
            ' Codes 1 to 26 are drawn red and 27 to 52 black.
            If numcodice <= 26 Then
                ColoreScritta = mBrushRed
            Else
                ColoreScritta = mBrushBlack
            End If
        Else
            ColoreScritta = mBrushGold
        End If

        'Cambia la scritta J Q K Conv
        ValoreX = numcodice Mod 13
        Select Case CInt(ValoreX)
            Case 0 : ValoreX = "K"
            Case 11 : ValoreX = "J"
            Case 12 : ValoreX = "Q"
            Case 1 : ValoreX = "A"
        End Select

        'Traslate la posizione x la posizione die pannelli
        PosX = Pannello.Left + PosX
        PosY = Pannello.Top + PosY

        'Visualizza la carta,
        If Fronte Then
            'Visualizza il seme
            mgx.DrawImage(SemiIml.Images.Item((numcodice - 1) \ 13), PosX, PosY)
            'Pulisce lo spazio alla destra del Seme
            mgx.FillRectangle(mBrushWhite, PosX + 16, PosY, 16, 16)
            'Visualizza il valore
            If Len(ValoreX) <= 1 Then
                ' One-character ranks sit 3 pixels further right than "10".
                mgx.DrawString(ValoreX, mFont, ColoreScritta, PosX + 19, PosY)
            Else
                mgx.DrawString(ValoreX, mFont, ColoreScritta, PosX + 16, PosY)
            End If
        Else
            'Visualizza la schiena
            mgx.FillRectangle(mBrushRoyalBlue, PosX, PosY, 32, 16)
            mgx.DrawString("PBJ", mFont, ColoreScritta, PosX + 3, PosY)
        End If

    End Sub
    ''' <summary>
    ''' Reveals the dealer's hidden card. The dealer draws only if at least one hand stood
    ''' (StandConst, 3); when every hand busted or had blackjack, the dealer keeps its cards.
    ''' </summary>
    Private Sub finito(ByVal ris1 As Byte, ByVal ris2 As Byte, ByVal ris3 As Byte)

        'scopre le carte la somma e il risultato
        MostraScoperta()
        'se almeno un giocatore ha chiesto stand il banco gioca
        If ris1 = ProssimoConst.StandConst Or ris2 = ProssimoConst.StandConst Or ris3 = ProssimoConst.StandConst Then
            GiocaBanco()
        End If

        BancoLbl.Text = CStr(RisPiuAlto(0))
        If CInt(BancoLbl.Text) > BJ Then
            BancoLbl.Text = BancoLbl.Text & "-Bust"
        ElseIf CInt(BancoLbl.Text) = BJ And MatGiocate(0, 0) = 2 Then
            BancoLbl.Text = BancoLbl.Text & "-BJ"
        End If

        GuardaChiHaVinto()
        BottoniIniziali()
        InizializzaVettPuntate()
        ' Restores the bet buttons from the mbln flags, which hold their state from before the
        ' deal disabled them.
        AbilitaPiuMeno()

    End Sub
    Private Sub CancellaFiche()

        lblIns.Visible = False
        lblBetIns.Visible = False
        lblBet1.Visible = False
        lblBet2.Visible = False
        lblBet3.Visible = False

    End Sub
    Private Sub MostraScoperta()

        'Mostra lo scoperto
        AggiornaSomma(True, 1)
        If FirstSplit Then
            AggiornaSomma(True, 2)
        End If
        If SecondSplit Then
            AggiornaSomma(True, 3)
        End If

        PrimaScoperta = True

        RidisegnaCarte()

    End Sub
    ''' <summary>
    ''' Gives the best total of a hand. A soft total takes its high value (37 gives 17), a pair of
    ''' aces gives 12, and hard totals pass through unchanged.
    ''' </summary>
    Private Function RisPiuAlto(ByVal chi As Short) As Short

        Dim Ris As Short

        Ris = CasellaSomma(MatGiocate, chi)
        If Ris > 31 And Ris <> 62 Then
            Ris = Ris - OFFSET + 10
        ElseIf Ris = 62 Then
            Ris = 12
        End If

        RisPiuAlto = Ris

    End Function
    Private Sub GiocaBanco()

        'La matrice da aggiornare e MatGiocate, usare le variabili globali

        Do While Not GiocataValida()
            DaiCarta(InsiemeMazzi, MatGiocate, 0)
        Loop

    End Sub
    Private Function GiocataValida() As Boolean

        'Verifica che il tot del Banco sia almeno 17

        Dim c As Byte
        c = CasellaSomma(MatGiocate, 0)
        ' And binds before Or here. The dealer stops on a hard 17 or more, bust included, or on a
        ' stored 37 or more, which is a soft 17 or better. 62 is excluded, so a pair of aces keeps
        ' drawing.
        GiocataValida = c > 16 And c < 32 Or c > 36 And c <> 62

    End Function
    ''' <summary>
    ''' Settles the round. Vincita first adds what comes back: twice the bet on a win, 5/2 of it on
    ''' a blackjack win, the bet itself on a push. The bets are then subtracted to give the net
    ''' result. Example: bet 10 and win gives Vincita 20 - 10 = 10, and TotSoldi gets 10 + 10 back,
    ''' because the stake was taken at the deal.
    ''' </summary>
    Private Sub GuardaChiHaVinto()

        'viene chiamata solo quando scoperte e ris fatta
        'inoltre gestisce la quantità dei soldi
        'Deve fare la somma tutta sull'ultima colonna della matrice
        'per ogni cosa, in modo che poi sia tutto scritto correttamente

        Vincita = 0 'azzera vincita per non dare euro in piu ogni volta

        Dim RisBanco As Byte
        Dim Giocatori As Byte
        Dim TotGenerale As Short
        Dim TotGiocatore As Short

        'Matrice con i valori giusti per confrontarli poi
        For Giocatori = 0 To 3

            ' Rewrites each total column with the best total first, so the comparisons below see
            ' plain numbers such as 17 and not 37.
            MatGiocate(Giocatori, MatGiocate(Giocatori, 0) + 1) = RisPiuAlto(Giocatori)

        Next Giocatori

        'Risultato Banco
        'Se il banco ha Bust
        RisBanco = CasellaSomma(MatGiocate, 0)
        If RisBanco <= BJ Then
            For Giocatori = 1 To 3
                If MatGiocate(Giocatori, 0) > 0 Then

                    'Totale nella casella della somma
                    TotGiocatore = CasellaSomma(MatGiocate, Giocatori)

                    'verica se giocatore ha toro piu alto del Banco
                    If TotGiocatore <= BJ Then
                        'mette vittoria nella casella della somma
                        Select Case TotGiocatore
                            Case Is < RisBanco
                                VisualizzaRis(Giocatori, -1)
                            Case Is > RisBanco
                                VisualizzaRis(Giocatori, 1)
                                ' VerificaBj sets Paga only for hand 1 on the deal, so the 5/2
                                ' return applies only to that blackjack.
                                If Paga = 0 Then
                                    'la vincita è il doppio della puntata
                                    Vincita += VettPuntate(Giocatori) * 2
                                Else
                                    'la vincita è tre a due
                                    Vincita += VettPuntate(Giocatori) * 5 / 2
                                End If
                            Case Else
                                VisualizzaRis(Giocatori, 0)
                                Vincita += VettPuntate(Giocatori) 'gestisce qui la posta
                        End Select
                    Else
                        VisualizzaRis(Giocatori, -1)
                    End If
                End If
            Next Giocatori
        Else
            ' The dealer busted, so every hand still at 21 or less wins even money.
            For Giocatori = 1 To 3
                If MatGiocate(Giocatori, 0) > 0 And CasellaSomma(MatGiocate, Giocatori) <= BJ Then
                    VisualizzaRis(Giocatori, 1)
                    Vincita += VettPuntate(Giocatori) * 2

                ElseIf MatGiocate(Giocatori, 0) > 0 Then
                    VisualizzaRis(Giocatori, -1)

                End If
            Next Giocatori
        End If

        'Scalo al tot complessivo i soldi presenti al tavolo
        TotGenerale = 0

        For Giocatori = 1 To 3
            TotGenerale += VettPuntate(Giocatori)
        Next Giocatori

        ' Net result is the returns minus everything staked on hands 1 to 3.
        Vincita -= TotGenerale

        'Gestione dell'assicurazione
        If VettPuntate(4) > 0 Then

            ' Insurance is not taken from TotSoldi when bought, so it is settled only here: plus
            ' twice its amount on a dealer blackjack, minus its amount otherwise. Example: bet 10,
            ' insurance 5, dealer blackjack gives Vincita 0 - 10 + 10 = 0, and TotSoldi gets the
            ' 10 stake back.
            If RisPiuAlto(0) = BJ And MatGiocate(0, 0) = 2 Then
                'L'assicurazione paga il doppio
                Vincita += VettPuntate(4) * 2
            Else
                Vincita -= VettPuntate(4)
            End If

        End If

        Select Case Vincita
            Case Is < 0
                CommentoStb.Text = "You lose " & Str(Math.Abs(Vincita)) & " !"
                If DwSnd Then
                    On Error Resume Next
                    sndPlaySound("suoni\bjdwin.wav", 3)
                    On Error GoTo 0
                End If
            Case Is > 0
                CommentoStb.Text = "You win " & Str(Vincita) & " !"
                If PwSnd Then
                    On Error Resume Next
                    sndPlaySound("suoni\bjpwin.wav", 1)
                    On Error GoTo 0
                End If
            Case 0
                CommentoStb.Text = "PUSH - Nobody wins"
                If PushSnd Then
                    On Error Resume Next
                    sndPlaySound("suoni\bjpush.wav", 1)
                    On Error GoTo 0
                End If

        End Select

        'Alle vincite aggiungo i soldi presenti al tavolo
        TotSoldi = TotSoldi + Vincita + TotGenerale

        ' Reaching zero or going above 9999 ends the game, and NuovaPartita resets the total to
        ' 1000.
        If TotSoldi <= 0 Then
            MsgBox("You lose your entire budget, No' Good!", MsgBoxStyle.Exclamation, "Pocket BJ")
            NuovaPartita()
        ElseIf TotSoldi > 9999 Then
            MsgBox("Your budget is full, Many compliments!", MsgBoxStyle.Information, "Pocket BJ")
            NuovaPartita()
        Else
            DisegnaTot()
            ' When VerTotSoldi is False, the + buttons and their flags are cleared, so
            ' AbilitaPiuMeno in finito does not turn them back on.
            If Not VerTotSoldi() Then
                P1Bt.Enabled = False
                P10Bt.Enabled = False
                mblnP1Bt = False
                mblnP10Bt = False
                DisegnaFiche(5, PuntatAtt)
            End If
        End If
    End Sub
    Private Sub VisualizzaRis(ByVal Chi As Giocatore, ByVal Ris As Integer)

        Dim StrRis As String

        'Convertire il numero in testo
        Select Case Ris
            Case -1 : StrRis = "Lose"
            Case 0 : StrRis = "Push"
            Case 1 : StrRis = "Win"
            Case Else : StrRis = "Err"
        End Select

        Select Case Chi
            Case 1 : lblBet1.Text = lblBet1.Text & "-" & StrRis
            Case 2 : lblBet2.Text = lblBet2.Text & "-" & StrRis
            Case 3 : lblBet3.Text = lblBet3.Text & "-" & StrRis
        End Select


    End Sub
    ''' <summary>
    ''' Gives the low total with every ace counted as 1: 37 gives 7 and 62 gives 2. verificatot
    ''' decides bust or 21 only on this value.
    ''' </summary>
    Private Function totunico(ByVal tot As Byte) As Byte

        totunico = tot

        If tot > 31 And tot <> 62 Then
            'conversione a normale senza considerare A=11 ma A=1
            totunico = tot - OFFSET
        ElseIf tot = 62 Then
            totunico = tot - (OFFSET + OFFSET)
        End If

    End Function
    ''' <summary>
    ''' Keeps the dealer's first card as a back until MostraScoperta sets PrimaScoperta.
    ''' </summary>
    Private Sub RidisegnaCarte()
        Dim i As Short, j As Short

        For i = 0 To 3
            For j = 1 To MatGiocate(i, 0)
                If j = 1 And DueCarte And i = 0 And Not PrimaScoperta Then
                    VisualizzaCarta(i, Schiena, j - 1, False)
                Else
                    VisualizzaCarta(i, MatGiocate(i, j), j - 1, True)
                End If
            Next j
        Next i

    End Sub
    ''' <summary>
    ''' Cards and the insurance notice are drawn straight onto the form, so every repaint clears
    ''' them and redraws them from MatGiocate.
    ''' </summary>
    Private Sub PocketBJ_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        PulisciPannelli()
        RidisegnaCarte()
        If Insurancecmd.Enabled Then AvvisaInsAvailable()

    End Sub

    Private Sub PocketBJ_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed

    End Sub
    ''' <summary>
    ''' Uses the ace-as-one total. Above 21 is a bust, and exactly 21 stands the hand automatically;
    ''' below 21 play goes on.
    ''' </summary>
    Private Sub verificatot(ByRef Giocatore As Byte)

        Dim tot As Byte
        tot = totunico(CasellaSomma(MatGiocate, Giocatore))

        If tot > BJ Then
            If BustSnd Then
                On Error Resume Next
                sndPlaySound("suoni\bjbust.wav", 0)
                On Error GoTo 0
            End If
            AggiornaSomma(True, Giocatore)

            ProssimoGiocatore(ProssimoConst.SpallatoConst)

        ElseIf tot = BJ Then

            If Snd21 Then
                On Error Resume Next
                sndPlaySound("suoni\21.wav", 0)
                On Error GoTo 0
            End If
            AggiornaSomma(True, Giocatore)
            ProssimoGiocatore(ProssimoConst.StandConst)

        End If

    End Sub

    ''' <summary>
    ''' Insurance is half of hand 1's bet. Nothing is taken from TotSoldi here; GuardaChiHaVinto
    ''' settles it.
    ''' </summary>
    Private Sub Insurancecmd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Insurancecmd.Click

        Insurancecmd.Enabled = False
        PulisciInsAvailable()
        VettPuntate(4) = VettPuntate(1) / 2
        lblIns.Visible = True

        lblBetIns.Visible = True
        DisegnaFiche(4, VettPuntate(4))

    End Sub
    ''' <summary>
    ''' The notice is painted on the form, not shown through lblInsAvailable. It is erased by
    ''' drawing the same text in the background colour at the same spot.
    ''' </summary>
    Private Sub PulisciInsAvailable()
        On Error Resume Next
        Dim Pennello As New SolidBrush(BackColor)
        mgx.DrawString("Ins. Available", mFontIns, Pennello, 74, 27)
        Pennello.Dispose()
        On Error GoTo 0
    End Sub
    Private Sub AvvisaInsAvailable()
        mgx.DrawString("Ins. Available", mFontIns, mBrushBrown, 74, 27)
    End Sub
    Private Sub M10Bt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles M10Bt.Click

        If Not MenoDieci() Then
            M1Bt.Enabled = False
            M10Bt.Enabled = False
            mblnM1Bt = False
            mblnM10Bt = False
        End If
        mblnP10Bt = True
        mblnP1Bt = True
        P10Bt.Enabled = True
        P1Bt.Enabled = True

        'Disegna il Tot
        DisegnaFiche(5, PuntatAtt)

    End Sub
    Private Sub M1Bt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles M1Bt.Click

        If Not MenoUno() Then
            M1Bt.Enabled = False
            M10Bt.Enabled = False
            mblnM1Bt = False
            mblnM10Bt = False
        End If
        mblnP10Bt = True
        mblnP1Bt = True
        P10Bt.Enabled = True
        P1Bt.Enabled = True

        'Disegna il Tot
        DisegnaFiche(5, PuntatAtt)

    End Sub

    ''' <summary>
    ''' dichi 1 to 3 are the hand bets, 4 is insurance and 5 is the bet being chosen.
    ''' </summary>
    Private Sub DisegnaFiche(ByVal dichi As Short, ByVal num As Short)


        Dim cifra As Double, j As Short
        Dim PosX As Short
        Dim Lbl As Label
        Select Case dichi
            Case 1 : Lbl = lblBet1
            Case 2 : Lbl = lblBet2
            Case 3 : Lbl = lblBet3
            Case 4 : Lbl = lblBetIns
            Case 5 : Lbl = lblBet5
            Case Else : MsgBox("err: fiche non disegnata")
                Exit Sub
        End Select


        'chiama chi ha chiesto, il num da visualizzare la poszialbe e la visualizza
        PosX = TrovaCoord(num)
        Dim sTmp As String
        sTmp = Str(num)
        ' Str gives a leading space for non-negative numbers, and Substring(1) drops it.
        sTmp = sTmp.Substring(1)

        For j = 1 To Len(sTmp)
            cifra = Val(Mid(sTmp, j, 1))
        Next j
        Lbl.Text = sTmp
        Lbl.Visible = True
    End Sub

    Private Sub DisegnaTot()
        Dim cifra As Double, j As Short
        Dim GPosX As Short

        GPosX = TrovaCoordGrandi(TotSoldi)
        Dim sTmp As String

        sTmp = Str(TotSoldi)
        ' Drops the leading space Str adds.
        sTmp = sTmp.Substring(1)
        For j = 1 To Len(sTmp)
            cifra = Val(Mid(sTmp, j, 1))
        Next j
        GrandeLbl.Text = sTmp

    End Sub

    Private Function TrovaCoord(ByVal numero As Short)
        'trova posizione per stampare la posta delle fiche in base al valore della posta stessa
        Select Case numero
            Case Is > 99
                TrovaCoord = 4
            Case Is < 10
                TrovaCoord = 10
            Case Else
                TrovaCoord = 7
        End Select
    End Function

    Private Function TrovaCoordGrandi(ByVal numero As Short)
        If ((numero / 10) <> 0) And TrovaCoordGrandi <> 28 Then
            TrovaCoordGrandi = -4 + (TrovaCoordGrandi(numero / 10))
        Else
            TrovaCoordGrandi = 28
        End If
    End Function

    Sub mnuautore_Popup(ByVal eventsender As Object, ByVal eventargs As System.EventArgs) Handles mnuAutore.Popup
        mnuautore_Click(eventsender, eventargs)
    End Sub
    Sub mnuautore_Click(ByVal eventsender As Object, ByVal eventargs As System.EventArgs) Handles mnuAutore.Click

        Dim AppPath As String
        Dim pi As New ProcessInfo()
        AppPath = "iexplore.exe"

        Dim url As String = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
        url &= "\about.html"
        ' Opens about.html from the program's folder in iexplore.exe; if it cannot start, a text
        ' box is shown instead.
        If CreateProcess(AppPath, url, pi) Then
        Else
            MsgBox("Ver. 1.0" + ControlChars.CrLf + "Autor: " + ControlChars.CrLf + "support@cardgames.example")

        End If

    End Sub

    Sub mnuduecarte_Popup(ByVal eventsender As Object, ByVal eventargs As System.EventArgs) Handles mnuDueCarte.Popup
        mnuduecarte_Click(eventsender, eventargs)
    End Sub
    Sub mnuduecarte_Click(ByVal eventsender As Object, ByVal eventargs As System.EventArgs) Handles mnuDueCarte.Click
        'Hard coded default setting decision variable set to two cards
        mnuSoloUna.Checked = False
        mnuDueCarte.Checked = True
        DueCarte = True
    End Sub

    Sub mnuexit_Popup(ByVal eventsender As Object, ByVal eventargs As System.EventArgs) Handles mnuExit.Popup
        mnuexit_Click(eventsender, eventargs)
    End Sub
    Sub mnuexit_Click(ByVal eventsender As Object, ByVal eventargs As System.EventArgs) Handles mnuExit.Click
        'allows form to be closed by user
        Me.Close()
    End Sub

    Sub mnulabel_Popup(ByVal eventsender As Object, ByVal eventargs As System.EventArgs) Handles mnuLabel.Popup
        mnulabel_Click(eventsender, eventargs)
    End Sub
    Sub mnulabel_Click(ByVal eventsender As Object, ByVal eventargs As System.EventArgs) Handles mnuLabel.Click
        mnuLabel.Checked = Not (mnuLabel.Checked)

        ClLbl.Visible = Not (ClLbl.Visible)
        Cllbl2.Visible = Not (Cllbl2.Visible)
        Cllbl3.Visible = Not (Cllbl3.Visible)
        BancoLbl.Visible = Not (BancoLbl.Visible)
    End Sub

    Sub mnunuova_Popup(ByVal eventsender As Object, ByVal eventargs As System.EventArgs) Handles mnuNuova.Popup
        mnunuova_Click(eventsender, eventargs)
    End Sub
    Sub mnunuova_Click(ByVal eventsender As Object, ByVal eventargs As System.EventArgs) Handles mnuNuova.Click
        NuovaPartita()
    End Sub

    ''' <summary>
    ''' InizializzaPartita runs first. The matrix and panels are then cleared, so the next Paint
    ''' draws no cards.
    ''' </summary>
    Private Sub NuovaPartita()

        'Start new game
        InizializzaPartita()

        'Quest'istruzione server per togliere il punto dopo le cifre del tot.
        ClLbl.Text = ""
        Cllbl2.Text = ""
        Cllbl3.Text = ""
        BancoLbl.Text = ""
        CommentoStb.Text = ""
        CancellaFiche()

        'Inizializza la matrice
        InizializzaMat(MatGiocate)

        PulisciPannelli()

    End Sub

    Sub mnusolouna_Popup(ByVal eventsender As Object, ByVal eventargs As System.EventArgs) Handles mnuSoloUna.Popup
        mnusolouna_Click(eventsender, eventargs)
    End Sub
    Sub mnusolouna_Click(ByVal eventsender As Object, ByVal eventargs As System.EventArgs) Handles mnuSoloUna.Click
        'Hard coded default setting decision variable set to one card
        mnuSoloUna.Checked = True
        mnuDueCarte.Checked = False
        DueCarte = False
    End Sub

    Sub mnusound_Popup(ByVal eventsender As Object, ByVal eventargs As System.EventArgs) Handles mnuSound.Popup
        mnusound_Click(eventsender, eventargs)
    End Sub
    Sub mnusound_Click(ByVal eventsender As Object, ByVal eventargs As System.EventArgs) Handles mnuSound.Click

        'Audio not included yet: Messaggio
        MsgBox("Sorry, sound not featured, see About section in Help menu!")

    End Sub

    Private Sub P10Bt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles P10Bt.Click

        '27.06.2004
        'In realtà non bisognarebbe nemmeno verificare il risultato perché sai già dove sta
        'il minimo e il massimo ma in questo caso devo obsolescenza di alleggerire il codice
        'in previsione che sviluppo M1,M10,P1,P10 in un array di pulsanti

        If Not PiuDieci() Then
            P1Bt.Enabled = False
            P10Bt.Enabled = False
            mblnP1Bt = False
            mblnP10Bt = False
        End If
        M10Bt.Enabled = True
        M1Bt.Enabled = True
        mblnM10Bt = True
        mblnM1Bt = True

        'Disegna il Tot
        DisegnaFiche(5, PuntatAtt)

    End Sub
    Private Sub P1Bt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles P1Bt.Click

        If Not PiuUno() Then
            P1Bt.Enabled = False
            P10Bt.Enabled = False
            mblnP1Bt = False
            mblnP10Bt = False
        End If
        M10Bt.Enabled = True
        M1Bt.Enabled = True
        mblnM10Bt = True
        mblnM1Bt = True
        'Disegna il Tot
        DisegnaFiche(5, PuntatAtt)

    End Sub

    ''' <summary>
    ''' Moves the current hand's second card to hand 2 on the first split or hand 3 on the second,
    ''' copying the bet, then deals one card to each hand. Play stays on the current hand.
    ''' </summary>
    Private Sub Splitcmd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Splitcmd.Click

        Dim GiocDaSplit As Byte
        If Insurancecmd.Enabled Then
            PulisciInsAvailable()
        End If

        If FirstSplit = False Then
            If VettPuntate(1) > TotSoldi Then
                MsgBox("Not enough cash to split!", MsgBoxStyle.Exclamation, "Pocket BJ")
                Exit Sub
            End If
            GiocDaSplit = 2
            VettPuntate(2) = VettPuntate(1)
            TotSoldi -= VettPuntate(2)
            DisegnaTot()
            DisegnaFiche(2, VettPuntate(2))
            FirstSplit = True
        Else
            If VettPuntate(2) > TotSoldi Then
                MsgBox("Not enough cash to split!", MsgBoxStyle.Exclamation, "Pocket BJ")
                Exit Sub
            End If
            GiocDaSplit = 3
            VettPuntate(3) = VettPuntate(2)
            TotSoldi -= VettPuntate(3)
            DisegnaTot()
            DisegnaFiche(3, VettPuntate(3))
            SecondSplit = True
        End If

        'Il nuovo giocatore ha una carta
        MatGiocate(GiocDaSplit, 0) = 1

        ' The card code must be copied before the current row is cut back, because its column 2
        ' becomes the total slot.
        MatGiocate(GiocDaSplit, 1) = MatGiocate(GiocAttuale, 2)

        'Aggiorna la somma sul nuovo giocatore
        MatGiocate(GiocDaSplit, 2) = Somma(0, Converti(MatGiocate(GiocDaSplit, 1)))

        'Visualizza la carta sul nuovo giocatore
        VisualizzaCarta(GiocDaSplit, MatGiocate(GiocDaSplit, 1), 0, True)
        'aggiorna la Scheda del giocatore attuale
        MatGiocate(GiocAttuale, 0) = MatGiocate(GiocAttuale, 0) - 1
        ' With the count down to 1, the total goes to column 2 over the card that moved. A pair of
        ' 8s leaves code 8 in column 1 and total 8 in column 2.
        MatGiocate(GiocAttuale, MatGiocate(GiocAttuale, 0) + 1) = Somma(0, Converti(MatGiocate(GiocAttuale, 1)))

        'Distribuisce le carte
        DaiCarta(InsiemeMazzi, MatGiocate, GiocAttuale)
        DaiCarta(InsiemeMazzi, MatGiocate, GiocDaSplit)


        If Not VerificaBj(MatGiocate, GiocAttuale) Then
            'Se non c'è stato un blackjack si torna alle normali operazioni
            BottoniNormali(MatGiocate, GiocAttuale)
        End If

        PosizionaTot()

    End Sub
    Private Sub Standcmd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Standcmd.Click

        If Insurancecmd.Enabled Then
            PulisciInsAvailable()
        End If
        ProssimoGiocatore(ProssimoConst.StandConst)

    End Sub
    Private Sub AbilitaPiuMeno()

        If mblnP10Bt = True Then P10Bt.Enabled = True
        If mblnP1Bt = True Then P1Bt.Enabled = True
        If mblnM10Bt = True Then M10Bt.Enabled = True
        If mblnM1Bt = True Then M1Bt.Enabled = True

    End Sub
    ''' <summary>
    ''' Only Enabled changes here; the mbln flags keep the state that AbilitaPiuMeno restores.
    ''' </summary>
    Private Sub DisabilitaPiuMeno()
        P10Bt.Enabled = False
        P1Bt.Enabled = False
        M10Bt.Enabled = False
        M1Bt.Enabled = False
    End Sub
    Private Sub Dealcmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dealcmd.Click

        PulisciPannelli()

        pnlWelcome.Visible = False
        pnlWelcome.SendToBack()

        'Quest'istruzione server per togliere il punto dopo le cifre del tot.
        ClLbl.Text = ""
        Cllbl2.Text = ""
        Cllbl3.Text = ""

        FissaPuntata()

        ' The bet leaves TotSoldi now, and GuardaChiHaVinto returns it together with any winnings.
        TotSoldi -= PuntatAtt
        DisegnaTot()

        InizializzaVettPuntate()

        'Prepariamo lo stato iniziale del gioco.
        'Disegna il Tot e la Puntata sul Tavolo
        VettPuntate(1) = PuntatAtt

        CancellaFiche()
        DisegnaFiche(1, VettPuntate(1))

        'Disable plus/minus
        DisabilitaPiuMeno()

        PrimaScoperta = False
        CommentoStb.Text = ""

        'Prende i Giocatori e prepara il terreno
        BancoLbl.Text = ""
        GiocAttuale = 1
        FirstSplit = False
        SecondSplit = False
        Paga = 0

        'Inizializza la matrice
        InizializzaMat(MatGiocate)

        ' The start-up shuffle in InizializzaPartita is silent, so the shuffle sound plays on the
        ' first deal instead.
        If PrimoDeal Then
            PrimoDeal = False
            'Faccio partire il rumore di mescolamento
            If ShufSnd Then
                On Error Resume Next
                sndPlaySound("suoni\shuffle.wav", 0)
                On Error GoTo 0
            End If
        End If
        'inizia a posizionare il tot in cl1
        PosizionaTot()

        'durante le prime 4 carta chiama la procedura DaiCarta
        prime4()

        ' With DueCarte the dealer's first card is face down, so the label shows only card 2.
        If DueCarte Then
            'visualizza la somma del banco 1 carta +1
            BancoLbl.Text = Str(Converti(MatGiocate(0, 2)))
        Else
            BancoLbl.Text = Str(Converti(MatGiocate(0, 1)))
        End If

        ' A blackjack on the deal settles the round inside VerificaBj, so no buttons or insurance
        ' are offered. Column 2 is the dealer's face-up card only with DueCarte. In one-card mode
        ' it holds the dealer's total, which never converts to 1, so insurance is offered only
        ' with two dealer cards.
        If Not VerificaBj(MatGiocate, 1) Then
            'Se non c'è stato un blackjack si torna alle normali operazioni
            BottoniNormali(MatGiocate, 1)
            'Se la carta scoperta del banco è un asso
            If Converti(MatGiocate(0, 2)) = 1 Then
                'Allow INSURANCE
                Insurancecmd.Enabled = True
                AvvisaInsAvailable()
                If InsSnd Then
                    On Error Resume Next
                    sndPlaySound("\suoni\bjins.wav", 0)
                    On Error GoTo 0
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Double, insurance and split are offered only on the first two cards, so any hit disables
    ''' them.
    ''' </summary>
    Private Sub Hitcmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Hitcmd.Click

        DoubleDowncmd.Enabled = False
        If Insurancecmd.Enabled Then
            PulisciInsAvailable()
        End If
        Insurancecmd.Enabled = False
        Splitcmd.Enabled = False
        DaiCarta(InsiemeMazzi, MatGiocate, GiocAttuale)
        verificatot(GiocAttuale)

    End Sub
    Private Sub mnuGreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGreen.Click

        'Green background
        mnuGreen.Checked = True
        mnuLightGreen.Checked = False
        mnuBlue.Checked = False
        mnuMagenta.Checked = False
        mnuGray.Checked = False

        ColoreBackground(Color.Green, Color.DarkGreen)

    End Sub

    ''' <summary>
    ''' Testo 1 switches the totals and bet labels to dark blue for the light backgrounds; any other
    ''' value uses gold.
    ''' </summary>
    Private Sub ColoreBackground(ByVal C As Color, ByVal CDark As Color, Optional ByVal Testo As Byte = 0)

        'Colora lo sfondo
        BackColor = C
        pnlDealer.BackColor = C
        pnlCl1.BackColor = C
        pnlCl2.BackColor = C
        pnlCl3.BackColor = C
        pnlWelcome.BackColor = C
        pnlBtn.BackColor = CDark

        Select Case Testo
            Case 1  'Dark Blue
                BancoLbl.ForeColor = Color.DarkBlue
                ClLbl.ForeColor = Color.DarkBlue
                Cllbl2.ForeColor = Color.DarkBlue
                Cllbl3.ForeColor = Color.DarkBlue
                lblBet1.ForeColor = Color.DarkBlue
                lblBet2.ForeColor = Color.DarkBlue
                lblBet3.ForeColor = Color.DarkBlue
            Case Else   'Gold
                BancoLbl.ForeColor = Color.Gold
                ClLbl.ForeColor = Color.Gold
                Cllbl2.ForeColor = Color.Gold
                Cllbl3.ForeColor = Color.Gold
                lblBet1.ForeColor = Color.Gold
                lblBet2.ForeColor = Color.Gold
                lblBet3.ForeColor = Color.Gold
        End Select

    End Sub

    Private Sub mnuBlue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBlue.Click

        'Blue background
        mnuGreen.Checked = False
        mnuLightGreen.Checked = False
        mnuBlue.Checked = True
        mnuMagenta.Checked = False
        mnuGray.Checked = False

        ColoreBackground(Color.Blue, Color.DarkBlue, 0)

    End Sub

    Private Sub mnuMagenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMagenta.Click

        'Magenta background
        mnuGreen.Checked = False
        mnuLightGreen.Checked = False
        mnuBlue.Checked = False
        mnuMagenta.Checked = True
        mnuGray.Checked = False

        ColoreBackground(Color.Magenta, Color.DarkMagenta, 1)

    End Sub

    Private Sub mnuGray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGray.Click

        'Gray background
        mnuGreen.Checked = False
        mnuLightGreen.Checked = False
        mnuBlue.Checked = False
        mnuMagenta.Checked = False
        mnuGray.Checked = True

        ColoreBackground(Color.LightGray, Color.DarkGray, 1)

    End Sub


    Private Sub mnuLightGreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLightGreen.Click

        'Light green background
        mnuGreen.Checked = False
        mnuLightGreen.Checked = True
        mnuBlue.Checked = False
        mnuMagenta.Checked = False
        mnuGray.Checked = False

        ColoreBackground(Color.LightGreen, Color.MediumSeaGreen, 1)

    End Sub

    Private Sub mnuAnyTwo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAnyTwo.Click

        mnu91011.Checked = False
        mnuAnyTwo.Checked = True

    End Sub

    Private Sub mnu91011_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu91011.Click

        mnu91011.Checked = True
        mnuAnyTwo.Checked = False

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Const strUrn As String = "urn:1"
        Const strName As String = "purchaseorder"
        Const strNamespace As String = "http://contoso.com/po"
        Dim Writer As Xml.XmlTextWriter = Nothing

        Writer = New Xml.XmlTextWriter("prova.xml", Nothing)
        Writer.Formatting = Xml.Formatting.Indented

        'Write the root element.
        Writer.WriteStartElement("schema")

        Writer.WriteAttributeString("xmlns", Nothing, "http://www.w3.org/2001/XMLSchema")
        Writer.WriteAttributeString("xmlns", "po", Nothing, strNamespace)

        Writer.WriteStartElement("element")
        Writer.WriteAttributeString("name", "purchaseOrder")
        Writer.WriteStartAttribute(Nothing, "type", Nothing)
        Writer.WriteQualifiedName("PurchaseOrder", strNamespace)
        Writer.WriteEndAttribute()
        Writer.WriteEndElement()

        'end Element
        Writer.WriteEndElement()

        'Close the XmlTextWriter
        Writer.Flush()
        Writer.Close()

        Dim doc As New Xml.XmlDocument
        doc.PreserveWhitespace = True
        doc.Load("prova.xml")

        MsgBox(doc.InnerXml)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim reader As New Xml.XmlTextReader("prova.xml")

        reader.GetAttribute("urn:1")
        MsgBox(reader.Value)
    End Sub
    Private Sub LeggiXml()
        Dim reader As Xml.XmlNodeReader = Nothing

        Try
            Dim doc As New Xml.XmlDocument
            doc.Load("prova.xml")

            'Create a new XmlNodeReader object.
            reader = New Xml.XmlNodeReader(doc)

            'Parse the file and display each node.
            Do While (reader.Read())
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        Console.Write("<{0}>", reader.Name)
                    Case Xml.XmlNodeType.Text
                        Console.Write(reader.Value)
                    Case Xml.XmlNodeType.CDATA
                        Console.Write(reader.Value)
                    Case Xml.XmlNodeType.ProcessingInstruction
                        Console.Write("<?{0} {1}?>", reader.Name, reader.Value)
                    Case Xml.XmlNodeType.Comment
                        Console.Write("<!--{0}-->", reader.Value)
                    Case Xml.XmlNodeType.XmlDeclaration
                        Console.Write("<?xml version='1.0'?>")
                    Case Xml.XmlNodeType.Document
                    Case Xml.XmlNodeType.EndElement
                        Console.Write("</{0}>", reader.Name)
                End Select
            Loop
        Finally
            If Not reader Is Nothing Then reader.Close()
        End Try

    End Sub

    Private Sub LeggiXml2()
        Dim reader As Xml.XmlTextReader = Nothing
        Try
            'Load the reader with the data file
            reader = New Xml.XmlTextReader("elems.xml")

            'Parse the file and display each of the nodes.
            Do While (reader.Read())
                If reader.IsStartElement Then
                    If reader.IsEmptyElement Then
                        Console.WriteLine("<{0}/>", reader.Name)
                    Else
                        Console.Write("<{0}> ", reader.Name)
                        reader.Read()
                        If reader.IsStartElement() Then
                            Console.WriteLine()
                            Console.Write("<{0}>", reader.Name)
                        End If
                        Console.WriteLine(reader.ReadString())
                    End If
                End If
            Loop
        Finally
            If Not reader Is Nothing Then reader.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Expects Config.xml beside the program as
    ''' &lt;background&gt;&lt;color&gt;n&lt;/color&gt;&lt;darkcolor&gt;n&lt;/darkcolor&gt;&lt;/background&gt;,
    ''' where each n is a 32-bit ARGB integer. Any read or parse failure falls back to green.
    ''' </summary>
    Private Sub LeggiConfig()

        Dim colore As Color, colorescuro As Color

        Dim url As String = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
        url &= "\Config.xml"

        Dim reader As New Xml.XmlTextReader(url)

        Try
            reader.Read()
            reader.ReadStartElement("background")
            reader.ReadStartElement("color")
            ' The string is converted to Integer implicitly, so a non-number throws and ends in
            ' the Catch.
            colore = Color.FromArgb(reader.ReadString())
            reader.ReadEndElement()
            reader.ReadStartElement("darkcolor")
            colorescuro = Color.FromArgb(reader.ReadString())
            reader.ReadEndElement()
            'end Element
            reader.ReadEndElement()

            ColoreBackground(colore, colorescuro)
        Catch ex As Exception
            'file bacato problema sull' xml
            ColoreBackground(Color.Green, Color.DarkGreen)
        Finally
            reader.Close()
        End Try

    End Sub

    Private Sub mnuFeedback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFeedback.Click
        MsgBox("For any question or suggestion write to" + ControlChars.CrLf + " support@cardgames.example")
    End Sub

    Private Sub mnuHelpRules_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpRules.Click
        Dim AppPath As String
        Dim pi As New ProcessInfo()
        AppPath = "iexplore.exe"

        Dim url As String = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
        url &= "\bjrules.html"
        If CreateProcess(AppPath, url, pi) Then
        Else
            ' Shows the error code in hex and in decimal.
            MessageBox.Show(String.Format("Failed!" & ControlChars.Lf & "System Error = 0x{0:X8}" & ControlChars.Lf & "({0})", GetLastError()), "Pocket BJ")
        End If
    End Sub
    ''' <summary>
    ''' Wraps the CoreDll import with no attributes, flags or environment. A zero return means
    ''' failure, and GetLastError then gives the code.
    ''' </summary>
    Public Shared Function CreateProcess(ByVal ExeName As String, _
             ByVal CmdLine As String, _
             ByVal pi As ProcessInfo) As Boolean
        ' pi is passed ByVal, so a ProcessInfo created here stays local to this call.
        If pi Is Nothing Then _
                pi = New ProcessInfo()
        Dim retval As Integer
        Dim si(128) As Byte
        retval = CreateProcess(ExeName, _
            CmdLine, _
            Nothing, _
            Nothing, _
            0, _
            0, _
            Nothing, _
            Nothing, _
            si, _
            pi)
        If retval = 0 Then
            Return False
        Else
            ' Closing both returned handles does not stop the started process; they are simply not
            ' needed.
            CloseHandle(pi.hThread)
            CloseHandle(pi.hProcess)
            Return True
        End If
    End Function


End Class
