''' <summary>
''' Holds the table's betting state in module-level fields and moves the current bet in steps of 1
''' or 10. InizializzaPuntate sets the default bet and the table limits of 5 to 300, then clears the
''' five slots of VettPuntate. The step functions keep PuntatAtt between PuntataMin and the lower of
''' PuntataMax and TotSoldi, and return False whenever a limit was hit. TotSoldi is only read here,
''' so it must be set before the increase functions or VerTotSoldi run. FissaPuntata copies the
''' chosen bet into slot 0.
''' </summary>
Module gestpuntate

    Public Vincita As Short         ' vincita o perdita sulla mano

    Public Const PUNTATADEF As Short = 5
    Public PuntataMax As Short      ' puntata massima del tavolo
    Public PuntataMin As Short      ' puntata minima del tavolo
    Public TotSoldi As Short
    Public PuntatAtt As Short           ' puntata attuale
    Public VettPuntate(4) As Short     ' vettore puntate del giocatore

    Public Sub InizializzaPuntate()
        PuntatAtt = PUNTATADEF
        PuntataMax = 300
        PuntataMin = 5

        InizializzaVettPuntate()
    End Sub

    Public Sub InizializzaVettPuntate()
        Dim k As Int16
        For k = 0 To 4
            VettPuntate(k) = 0
        Next k
    End Sub

    Public Sub FissaPuntata()
        VettPuntate(0) = PuntatAtt
    End Sub

    Public Function PiuUno() As Boolean
        PuntatAtt = PuntatAtt + 1
        PiuUno = True
        ' The comparison is >=, so landing exactly on the cap also returns False: 299 plus 1 gives
        ' 300 and False.
        If PuntatAtt >= PuntataMax Then
            PuntatAtt = PuntataMax
            PiuUno = False
        End If
        If PuntatAtt >= TotSoldi Then
            PuntatAtt = TotSoldi
            PiuUno = False
        End If
    End Function

    Public Function MenoUno() As Boolean
        PuntatAtt = PuntatAtt - 1
        MenoUno = True
        ' Decreases check only the table minimum, never TotSoldi.
        If PuntatAtt <= PuntataMin Then
            PuntatAtt = PuntataMin
            MenoUno = False
        End If
    End Function

    Public Function MenoDieci() As Boolean
        PuntatAtt = PuntatAtt - 10
        MenoDieci = True
        If PuntatAtt <= PuntataMin Then
            PuntatAtt = PuntataMin
            MenoDieci = False
        End If
    End Function

    Public Function PiuDieci() As Boolean
        PuntatAtt = PuntatAtt + 10
        PiuDieci = True
        If PuntatAtt >= PuntataMax Then
            PuntatAtt = PuntataMax
            PiuDieci = False
        End If
        ' This cap is checked after the table maximum, so the lower of the two wins. At 295 with
        ' TotSoldi 250, the bet reaches 305, is cut to 300, then to 250, and the function returns
        ' False.
        If PuntatAtt >= TotSoldi Then
            PuntatAtt = TotSoldi
            PiuDieci = False
        End If
    End Function

    Public Function VerTotSoldi() As Boolean
        VerTotSoldi = True
        ' The comparison is strict, so a bet equal to TotSoldi returns True; a larger bet is
        ' lowered to TotSoldi.
        If PuntatAtt > TotSoldi Then
            PuntatAtt = TotSoldi
            VerTotSoldi = False
        End If

    End Function
End Module
