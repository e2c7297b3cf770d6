''' <summary>
''' Reversibly scrambles printable text with a repeatable random stream and writes the result as
''' decimal character codes. Both methods call Rnd(-1) and then Randomize with seed 123, which
''' restarts Visual Basic's process-wide generator, so cipher and decipher draw the same offsets in
''' order. cipher drops characters outside codes 32–126 and shifts each kept one by Int(96*Rnd())
''' within the 95 printable codes, then joins the codes with "_". decipher splits them, subtracts
''' the same offsets, and adds 95 when Mod leaves a negative. For example, 'A' (65) with offset 10
''' becomes (33+10) Mod 95 + 32 = 75, written "75".
''' </summary>
Public Class Jiami
    Public Function cipher(ByVal stext As String)
        Dim ltext As Integer
        Dim natext As Integer
        Dim itext As Integer
        Dim ncipho As String
        Dim nk As Long
        Dim ltext2 As Integer
        Dim svalue As String
        nk = 123
        Rnd(-1)
        Randomize(nk)
        ltext = Len(stext)
        For itext = 1 To ltext
            natext = Asc(Mid(stext, itext, 1))
            If natext >= 32 And natext <= 126 Then
                natext = natext - 32
                nk = Int(96 * Rnd())
                natext = (natext + nk) Mod 95
                natext = natext + 32
                ncipho = ncipho & Chr(natext)
            End If
        Next
        ltext2 = Len(ncipho)
        Dim tstrvalue As Integer
        svalue = ""
        For itext = 1 To ltext2
            tstrvalue = Asc(Mid(ncipho, itext, 1))
            svalue = svalue & tstrvalue.ToString & "_"
        Next
        If svalue.Trim <> "" Then
            svalue = Mid(svalue, 1, Len(svalue) - 1)
        End If
        cipher = svalue
    End Function

    Public Function decipher(ByVal stext As String)
        Dim nncipho As String
        Dim natext As Integer
        Dim mStr() As String
        Dim mS As String
        mStr = stext.Split("_")
        mS = ""
        Dim m As Integer
        For m = 0 To mStr.Length - 1
            mS = mS & Chr(CInt(mStr(m)))
        Next
        stext = mS
        Dim nk As Long
        nk = 123
        Rnd(-1)
        Randomize(nk)
        Dim itext As Integer
        Dim p As Integer
        p = Len(stext)
        For itext = 1 To p
            natext = Asc(Mid(stext, itext, 1))
            If natext >= 32 And natext <= 126 Then
                natext = natext - 32
                nk = Int(96 * Rnd())
                natext = (natext - nk) Mod 95
                If natext < 0 Then
                    natext = natext + 95
                End If
                natext = natext + 32
                nncipho = nncipho & Chr(natext)
            End If
        Next
        decipher = nncipho
    End Function
End Class
