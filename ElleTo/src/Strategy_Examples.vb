Imports ElleTo.Utils
''' <summary>
''' Holds one symbol's bar series in parallel arrays, where index i is the same bar in every series,
''' plus the latest quote snapshot.
''' </summary>
Module Strategy_Examples
    Dim n, T(), V(), H(), L(), O(), C() As Object
    Dim M5(), M15(), M50(), M100(), M200() As Object
    Dim AL5(), AL10(), AL20(), AL30(), AV20() As Object
    Dim Last, LastSZ, Bid, BidSZ, Ask, AskSZ, Volume As Object
    Dim High, Low, Open, Close As Object
    Dim STG As Class_Strategy
    Dim S As SecurityClass
    Dim f1 As New Class_SC_Strs
    'Expressions here are translated from VBScript------------------------------------------
    Private Sub M50_U()
    End Sub
    Private Sub Test_VBScript_NineUp()
        Dim Index, Count, T(), n, j
        Count = 0
        ' Walks back from the newest bar and compares each value with the one four bars earlier.
        ' Count holds only the unbroken run that ends at the newest bar.
        For Index = n - 1 To 0 Step -1
            ' Keeps Index - 4 in range. With n below 5 nothing is counted and Count stays 0.
            If Index - 4 < 0 Then Exit For
            ' Strict comparison, so a tie ends the run.
            If T(Index) < T(Index - 4) Then
                Count = Count + 1
            Else : Exit For
            End If
        Next : j = Count = 7 'if 7 consecutive greater closes then 8 and/or 9 is satisfied.
        '              - if exit the for loop w/o 7 consecutive then mark condition not satisfied (as needed).
    End Sub
    Private Sub Test_VBScript_NineDn()
        Dim Index, Count, T(), n, j
        Count = 0
        For Index = n - 1 To 0 Step -1
            If Index - 4 < 0 Then Exit For
            If T(Index) > T(Index - 4) Then
                Count = Count + 1
            Else : Exit For
            End If
        Next : j = Count = 7 'if 7 consecutive lower closes then 8 and/or 9 is satisfied.
        '              - if exit the for loop w/o 7 consecutive then mark condition not satisfied (as needed).
    End Sub
    Private Sub Test_VBScript_AtomUp()
        Dim i2, j3, j6, j5, V1 As Object
        Dim i3, i3b, flg5, flg3 As Object
        Dim AL10(), AL5(), T(), C() As Object
        Dim n, AtomUp As Object
        j3 = 0
        j6 = 0
        j5 = 0
        V1 = 0
        ' Starts at n - 2 because the else branch reads T(i2 + 1). The highest index read is then
        ' n - 1.
        For i2 = n - 2 To 1 Step -1        'calculate atom up signal
            If i2 - 1 < 0 Then Exit For
            If T(i2) <= T(i2 - 1) Then       'if lows are lower 
                V1 = T(i2 - 1)
                If j5 = 0 Then j3 = j3 + 1      'j3 is when fresh atom has been removed
                j6 = j6 + 1                     'j6 is when fresh atom is present.
            Else
                V1 = T(i2)      'last low value in series
                ' j5 allows one break. A break is tolerated only if the next bar is at or below
                ' the previous one. After that, j3 stops counting while j6 keeps counting, and a
                ' second break ends the loop.
                If j5 = 0 Then
                    If T(i2 + 1) <= T(i2 - 1) Then j5 = j5 + 1 Else Exit For
                Else : Exit For     'then exit loop with last low
                End If
            End If
        Next
        i3 = (j3 >= 3 Or j6 >= 4)
        ' Needs n of at least 4. Example: V1 = 100, close 97, AL5 = 0.5 gives 3 > 2, so True.
        i3b = V1 - C(n - 1) > 4 * AL5(n - 4)       'Threshold
        flg5 = (j3 >= 2 Or j6 >= 2)    'j3 tracks if the fresh atom was remove while j6 tracks if the fresh atom was brough back after being removed.
        ' Example: T = 50.8, close 50, AL10 = 0.6 gives 0.8 < 0.9, so True.
        flg3 = T(n - 1) - C(n - 1) < 1.5 * AL10(n - 1)
        ' flg3 is always required. Either i3 alone or i3b together with flg5 completes the signal.
        AtomUp = (i3 Or (i3b And flg5)) And flg3
    End Sub
    Private Sub Test_VBScript_AtomDn()
        Dim i2, j3, j6, j5, H1 As Object
        Dim i3, i3b, flg5, flg3 As Object
        Dim AL10(), AL5(), C(), T(), H() As Object
        Dim n, AtomDn As Object
        j3 = 0
        j6 = 0
        H1 = 0
        For i2 = n - 2 To 1 Step -1        'calculate atom down signal
            If i2 - 1 < 0 Then Exit For
            ' Because of Or, a rise in either T or H counts the bar.
            If T(i2) >= T(i2 - 1) Or H(i2) >= H(i2 - 1) Then       'if highs are greater
                H1 = T(i2 - 1)
                If j5 = 0 Then j3 = j3 + 1      'j3 is when fresh atom has been removed
                j6 = j6 + 1                     'j6 is when fresh atom is present.
            Else
                H1 = T(i2)      'last high value in series
                If j5 = 0 Then
                    If T(i2 + 1) >= T(i2 - 1) Then j5 = j5 + 1 Else Exit For
                Else : Exit For     'then exit loop with last high
                End If
            End If
        Next
        i3 = (j3 >= 3 Or j6 >= 4)
        ' Mirror of the up threshold. Example: close 103, H1 = 100, AL5 = 0.5 gives 3 > 2.
        i3b = C(n - 1) - H1 > 4 * AL5(n - 4)       'Threshold
        flg5 = (j3 >= 2 Or j6 >= 2)    'j3 tracks if the fresh atom was remove while j6 tracks if the fresh atom was brough back after being removed.
        flg3 = C(n - 1) - T(n - 1) < 1.5 * AL10(n - 1)
        AtomDn = (i3 Or (i3b And flg5)) And flg3
    End Sub
    Sub Main(k)     'Use When Main(i) is called from the Class 
        Dim T_Str As Object = Split(f1.T_Str, ";")    'The Structure Reads 1MSep20;1MSep20;1MSep20;1MSep20;1MSep20
        Dim V_Str As Object = Split(f1.V_Str, ";")    'The Object reads only 20200901
        Dim H_Str As Object = Split(f1.H_Str, ";")    'make sure you match your objects to the strings and wich component of the string you want.
        Dim L_Str As Object = Split(f1.L_Str, ";")
        Dim O_Str As Object = Split(f1.O_Str, ";")
        Dim C_Str As Object = Split(f1.C_Str, ";")
        Dim M5_Str As Object, M15_Str As Object, M50_Str As Object
        Dim M100_Str As Object, M200_Str As Object
        Dim AL5_Str As Object, AL10_Str As Object, AL20_Str As Object, AL30_Str As Object
        Dim AV20_Str As Object
        ' The same flags gate the split, sizing and filling. A flag must not change between Main
        ' and UpdateNewBar, or the matching array is left unsized.
        If STG.HasAvg5 = True Then M5_Str = Split(f1.M5_Str, ";")
        If STG.HasAvg15 = True Then M15_Str = Split(f1.M15_Str, ";")
        If STG.HasAvg50 = True Then M50_Str = Split(f1.M50_Str, ";")
        If STG.HasAvg100 = True Then M100_Str = Split(f1.M100_Str, ";")
        If STG.HasAvg200 = True Then M200_Str = Split(f1.M200_Str, ";")
        If STG.HasAL5 = True Then AL5_Str = Split(f1.AL5_Str, ";")
        If STG.HasAL10 = True Then AL10_Str = Split(f1.AL10_Str, ";")
        If STG.HasAL20 = True Then AL20_Str = Split(f1.AL20_Str, ";")
        If STG.HasAL30 = True Then AL30_Str = Split(f1.AL30_Str, ";")
        If STG.HasAV20 = True Then AV20_Str = Split(f1.AV20_Str, ";")
        ' Gives k + 1 slots, 0..k. Each string must hold at least k + 1 semicolon-separated fields.
        ReDim T(k), V(k), H(k), L(k), O(k), C(k)                         'Sizing
        If STG.HasAvg5 = True Then ReDim M5(k)
        If STG.HasAvg15 = True Then ReDim M15(k)
        If STG.HasAvg50 = True Then ReDim M50(k)
        If STG.HasAvg100 = True Then ReDim M100(k)
        If STG.HasAvg200 = True Then ReDim M200(k)
        If STG.HasAL5 = True Then ReDim AL5(k)
        If STG.HasAL10 = True Then ReDim AL10(k)
        If STG.HasAL20 = True Then ReDim AL20(k)
        If STG.HasAL30 = True Then ReDim AL30(k)
        If STG.HasAV20 = True Then ReDim AV20(k)

        For i As Object = 0 To k
            ' T stays as text. The other fields go through CLng or CSng, which throw on
            ' non-numeric text.
            T(i) = T_Str(i)
            V(i) = CLng(V_Str(i))
            H(i) = CSng(H_Str(i))
            L(i) = CSng(L_Str(i))
            O(i) = CSng(O_Str(i))
            C(i) = CSng(C_Str(i))
            If STG.HasAvg5 = True Then M5(i) = CSng(M5_Str(i))
            If STG.HasAvg15 = True Then M15(i) = CSng(M15_Str(i))
            If STG.HasAvg50 = True Then M50(i) = CSng(M50_Str(i))
            If STG.HasAvg100 = True Then M100(i) = CSng(M100_Str(i))
            If STG.HasAvg200 = True Then M200(i) = CSng(M200_Str(i))
            If STG.HasAL5 = True Then AL5(i) = CSng(AL5_Str(i))
            If STG.HasAL10 = True Then AL10(i) = CSng(AL10_Str(i))
            If STG.HasAL20 = True Then AL20(i) = CSng(AL20_Str(i))
            If STG.HasAL30 = True Then AL30(i) = CSng(AL30_Str(i))
            If STG.HasAV20 = True Then AV20(i) = CLng(AV20_Str(i))
        Next i
        ' The quote is read once per Main call. UpdateNewBar never refreshes it.
        With S
            Last = .LastPrice : LastSZ = .LastSize
            Bid = .BidPrice : BidSZ = .BidSize
            Ask = .AskPrice : AskSZ = .AskSize
            Volume = .Volume
        End With
    End Sub
    'This sub is required to be in the VB code yet you may not have to populate it.
    Sub UpdateNewBar(AddNewBar, k, ST_NB, ET_NB, V_NB, H_NB, L_NB, O_NB, C_NB, M5_NB, M15_NB,
                     M50_NB, M100_NB, M200_NB, AL5_NB, AL10_NB, AL20_NB, AL30_NB, AV20_NB, Symbol)
        ' A new index grows every array, and Preserve keeps the bars already loaded. An index at
        ' or below the end overwrites that bar in place.
        If k > UBound(T) Then
            ReDim Preserve T(k), V(k), H(k), L(k), O(k), C(k)
            If STG.HasAvg5 = True Then ReDim Preserve M5(k)
            If STG.HasAvg15 = True Then ReDim Preserve M15(k)
            If STG.HasAvg50 = True Then ReDim Preserve M50(k)
            If STG.HasAvg100 = True Then ReDim Preserve M100(k)
            If STG.HasAvg200 = True Then ReDim Preserve M200(k)
            If STG.HasAL5 = True Then ReDim Preserve AL5(k)
            If STG.HasAL10 = True Then ReDim Preserve AL10(k)
            If STG.HasAL20 = True Then ReDim Preserve AL20(k)
            If STG.HasAL30 = True Then ReDim Preserve AL30(k)
            If STG.HasAV20 = True Then ReDim Preserve AV20(k)
        End If
        T(k) = ST_NB : V(k) = V_NB : H(k) = H_NB : L(k) = L_NB : O(k) = O_NB : C(k) = C_NB
        If STG.HasAvg5 = True Then M5(k) = M5_NB
        If STG.HasAvg15 = True Then M15(k) = M15_NB
        If STG.HasAvg50 = True Then M50(k) = M50_NB
        If STG.HasAvg100 = True Then M100(k) = M100_NB
        If STG.HasAvg200 = True Then M200(k) = M200_NB
        If STG.HasAL5 = True Then AL5(k) = AL5_NB
        If STG.HasAL10 = True Then AL10(k) = AL10_NB
        If STG.HasAL20 = True Then AL20(k) = AL20_NB
        If STG.HasAL30 = True Then AL30(k) = AL30_NB
        If STG.HasAV20 = True Then AV20(k) = AV20_NB
    End Sub
End Module
