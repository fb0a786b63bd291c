''' <summary>
''' Validates a typed Italian tax identifier, either a 16-character Codice Fiscale or an 11-digit
''' Partita IVA, chosen by two radio buttons. The verify button handler uppercases the text box and
''' sends its text to CheckCF or CheckPI. It then writes either a red warning or a black
''' confirmation into the result label. Both checkers recompute the final check character from the
''' characters before it and compare it with the one typed. They read only their argument, so they
''' need no call order, and the link and exit handlers are independent of them.
''' </summary>
Public Class CF_PI
    Private Sub btnVerifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerifica.Click
        Dim DatoErr As String = ""
        ' The text is uppercased in place before checking, so the user sees the normalized value
        ' and CheckCF's tables, which list only capital letters, also match input typed in
        ' lowercase.
        txtDato.Text = UCase(txtDato.Text)
        ' The two radio branches are separate Ifs; if neither button is checked, DatoErr stays
        ' empty and the result label is cleared.
        If rdbCF.Checked = True Then
            If txtDato.Text = "" Then
                lblRisultato.ForeColor = Color.Red
                DatoErr = "Attenzione:" & vbNewLine & "Impossibile procedere con il controllo perché non è stato inserito alcun Codice Fiscale!"
            Else
                If CheckCF(txtDato.Text) = True Then
                    lblRisultato.ForeColor = Color.Black
                    DatoErr = "Codice Fiscale valido!"
                Else
                    lblRisultato.ForeColor = Color.Red
                    DatoErr = "Attenzione:" & vbNewLine & "'" & txtDato.Text & "'" & vbNewLine & "non è un Codice Fiscale valido!"
                End If
            End If
        End If
        If rdbPI.Checked = True Then
            If txtDato.Text = "" Then
                lblRisultato.ForeColor = Color.Red
                DatoErr = "Attenzione:" & vbNewLine & "Impossibile procedere con il controllo perché non è stata inserita alcuna Partita Iva!"
            Else
                If CheckPI(txtDato.Text) = True Then
                    lblRisultato.ForeColor = Color.Black
                    DatoErr = "Partita Iva valida!"
                Else
                    lblRisultato.ForeColor = Color.Red
                    DatoErr = "Attenzione:" & vbNewLine & "'" & txtDato.Text & "'" & vbNewLine & "non è una Partita Iva valida!"
                End If
            End If
        End If
        ' Focus goes back to the text box so another value can be typed straight away.
        lblRisultato.Text = DatoErr
        txtDato.Focus()
    End Sub
    Private Function CheckPI(ByVal PI As String) As Boolean
        ' Like with eleven # requires exactly eleven digit characters; any other length, a sign, a
        ' space or a letter fails here before any sum is computed.
        If Not PI Like "###########" Then
            CheckPI = False
        Else
            Dim SumDispari As Integer = 0, Doppio As Integer, SumPari As Integer
            ' Positions 1, 3, 5, 7 and 9 are added unchanged; position 11 is the check digit and
            ' takes part in neither loop.
            For i As Integer = 1 To 9 Step 2
                SumDispari += Val(Mid(PI, i, 1))
            Next
            For i As Integer = 2 To 10 Step 2
                ' Each digit at positions 2 to 10 is doubled, giving a value from 0 to 18.
                Doppio = 2 * Val(Mid(PI, i, 1))
                If Doppio > 9 Then
                    ' A two-digit double is converted to text and replaced by the sum of its two
                    ' digits, so 7 doubles to 14, which becomes 1 + 4 = 5.
                    Doppio = Val(Strings.Left(Doppio, 1)) + Val(Strings.Right(Doppio, 1))
                End If
                SumPari += Doppio
            Next
            Dim Sum As Integer = SumPari + SumDispari
            Dim SumUltimaCifra As Integer = Sum Mod 10
            ' The outer Mod 10 turns a sum already ending in 0 into check digit 0 rather than 10.
            ' For example, a sum of 47 ends in 7 and expects 3, and a sum of 50 expects (10 - 0)
            ' Mod 10 = 0.
            Dim Res As Integer = (10 - SumUltimaCifra) Mod 10
            If Res = Val(Strings.Right(PI, 1)) Then
                CheckPI = True
            Else
                CheckPI = False
            End If
        End If
    End Function
    Private Function CheckCF(ByVal CF As String) As Boolean
        ' Only the length is checked here. A character outside 0-9 and A-Z matches no Case in the
        ' tables below, and the code is then not valid.
        If Not Len(CF) = 16 Then
            CheckCF = False
        Else
            Dim Sup As String
            Dim Lettera As String()
            Dim i As Integer
            Dim DispPar As Integer
            Dim DispDisp As Integer
            Dim SumDispDisp As Integer
            Dim SumDispPar As Integer
            ' ReDim to 26 gives indexes 0 to 26. Slot 0 is a placeholder, so a remainder r from 0
            ' to 25 maps to Lettera(r + 1), the letters A to Z.
            ReDim Lettera(26)
            Lettera(0) = ""
            Lettera(1) = "A"
            Lettera(2) = "B"
            Lettera(3) = "C"
            Lettera(4) = "D"
            Lettera(5) = "E"
            Lettera(6) = "F"
            Lettera(7) = "G"
            Lettera(8) = "H"
            Lettera(9) = "I"
            Lettera(10) = "J"
            Lettera(11) = "K"
            Lettera(12) = "L"
            Lettera(13) = "M"
            Lettera(14) = "N"
            Lettera(15) = "O"
            Lettera(16) = "P"
            Lettera(17) = "Q"
            Lettera(18) = "R"
            Lettera(19) = "S"
            Lettera(20) = "T"
            Lettera(21) = "U"
            Lettera(22) = "V"
            Lettera(23) = "W"
            Lettera(24) = "X"
            Lettera(25) = "Y"
            Lettera(26) = "Z"
            ' Positions 2 to 14 use their plain value: digits count as themselves and letters A to
            ' Z as 0 to 25, so 'C' and '2' both add 2.
            For i = 2 To 14 Step 2
                Select Case Mid(CF, i, 1)
                    Case "0" : DispPar = 0
                    Case "1" : DispPar = 1
                    Case "2" : DispPar = 2
                    Case "3" : DispPar = 3
                    Case "4" : DispPar = 4
                    Case "5" : DispPar = 5
                    Case "6" : DispPar = 6
                    Case "7" : DispPar = 7
                    Case "8" : DispPar = 8
                    Case "9" : DispPar = 9
                    Case "A" : DispPar = 0
                    Case "B" : DispPar = 1
                    Case "C" : DispPar = 2
                    Case "D" : DispPar = 3
                    Case "E" : DispPar = 4
                    Case "F" : DispPar = 5
                    Case "G" : DispPar = 6
                    Case "H" : DispPar = 7
                    Case "I" : DispPar = 8
                    Case "J" : DispPar = 9
                    Case "K" : DispPar = 10
                    Case "L" : DispPar = 11
                    Case "M" : DispPar = 12
                    Case "N" : DispPar = 13
                    Case "O" : DispPar = 14
                    Case "P" : DispPar = 15
                    Case "Q" : DispPar = 16
                    Case "R" : DispPar = 17
                    Case "S" : DispPar = 18
                    Case "T" : DispPar = 19
                    Case "U" : DispPar = 20
                    Case "V" : DispPar = 21
                    Case "W" : DispPar = 22
                    Case "X" : DispPar = 23
                    Case "Y" : DispPar = 24
                    Case "Z" : DispPar = 25
                    Case Else : CheckCF = False : Exit Function
                End Select
                SumDispPar += DispPar
            Next
            ' Positions 1 to 15 use a separate non-linear table in which a digit and the letter at
            ' the same offset share a value, so '0' and 'A' both give 1 and '9' and 'J' both give
            ' 21. Position 16 is the check letter and is summed in neither loop.
            For i = 1 To 15 Step 2
                Select Case Mid(CF, i, 1)
                    Case "0" : DispDisp = 1
                    Case "1" : DispDisp = 0
                    Case "2" : DispDisp = 5
                    Case "3" : DispDisp = 7
                    Case "4" : DispDisp = 9
                    Case "5" : DispDisp = 13
                    Case "6" : DispDisp = 15
                    Case "7" : DispDisp = 17
                    Case "8" : DispDisp = 19
                    Case "9" : DispDisp = 21
                    Case "A" : DispDisp = 1
                    Case "B" : DispDisp = 0
                    Case "C" : DispDisp = 5
                    Case "D" : DispDisp = 7
                    Case "E" : DispDisp = 9
                    Case "F" : DispDisp = 13
                    Case "G" : DispDisp = 15
                    Case "H" : DispDisp = 17
                    Case "I" : DispDisp = 19
                    Case "J" : DispDisp = 21
                    Case "K" : DispDisp = 2
                    Case "L" : DispDisp = 4
                    Case "M" : DispDisp = 18
                    Case "N" : DispDisp = 20
                    Case "O" : DispDisp = 11
                    Case "P" : DispDisp = 3
                    Case "Q" : DispDisp = 6
                    Case "R" : DispDisp = 8
                    Case "S" : DispDisp = 12
                    Case "T" : DispDisp = 14
                    Case "U" : DispDisp = 16
                    Case "V" : DispDisp = 10
                    Case "W" : DispDisp = 22
                    Case "X" : DispDisp = 25
                    Case "Y" : DispDisp = 24
                    Case "Z" : DispDisp = 23
                    Case Else : CheckCF = False : Exit Function
                End Select
                SumDispDisp += DispDisp
            Next
            Dim ModCF As Integer = SumDispPar + SumDispDisp
            ' The total of both loops, reduced Mod 26, picks the expected letter. For example, a
            ' total of 55 gives 55 Mod 26 = 3, and Lettera(4) is D.
            ModCF = ModCF Mod 26
            Sup = Lettera(ModCF + 1)
            ' Only the check letter is uppercased here; the other fifteen characters must already
            ' be capitals to match the tables, which the click handler ensures.
            If Sup = UCase(Strings.Right(CF, 1)) Then
                CheckCF = True
            Else
                CheckCF = False
            End If
        End If
    End Function
    Private Sub lnkW_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkW.LinkClicked
        ' Process.Start with an address hands it to the shell, which opens it with the default
        ' handler for that kind of address.
        System.Diagnostics.Process.Start("http://www.cfpi-tools.example")
    End Sub
    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        ' Application.Exit closes every open form and ends the message loop, so the whole program
        ' stops, not just this form.
        Application.Exit()
    End Sub
End Class
