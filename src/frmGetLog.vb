' Checks a registration entry against two four-digit numbers read from the current user's registry
' and records the result there. On load, the form shows a code built from those numbers, each
' digit shifted by five. On submit, the click handler takes the same digits apart again, builds an
' eight-digit number and a letter code from them, and compares these with seven numeric boxes and
' four text boxes. A match writes several derived registry values; a mismatch or any runtime error
' falls into a shared failure path that closes Form1 as well as this form. Option Compare Text
' makes the letter comparison case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On
Partial Friend Class frmGetLog
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Success and failure both end at FINISH, which closes and disposes this form, so the form is
	''' used once per check.
	''' </summary>
	Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
        ' Any runtime error goes straight to the failure branch, including an Integer overflow
        ' from CInt or from the weighted sums below.
        On Error GoTo ERRORS

        Dim Yat As Integer

        ' If the value is missing, GetValue returns Nothing, which Option Strict Off turns into 0,
        ' so every digit becomes 0.
        Yat = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Winsoffrac", "Number", Nothing)

        Dim Hd_a, HD_b As Integer
        Dim Hd_aa, Hd_bb As Integer

        ' Each pair of lines keeps one decimal digit, the quotient minus its own tens. For
        ' example, with Yat = 5382: Int(5.382) = 5 gives 5, 53 gives 3, 538 gives 8 and 5382 gives
        ' 2. Only the last four digits ever matter.
        Hd_a = Int(Yat / 1000)
        Hd_a = Hd_a - (Int(Hd_a / 10) * 10)

        Hd_aa = Int(Yat / 100)
        Hd_aa = Hd_aa - (Int(Hd_aa / 10) * 10)

        HD_b = Int(Yat / 10)
        HD_b = HD_b - (Int(HD_b / 10) * 10)

        Hd_bb = Int(Yat / 1)
        Hd_bb = Hd_bb - (Int(Hd_bb / 10) * 10)


        Dim Key_MoreKey As Integer
        Key_MoreKey = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\MyLocafrac", "Number", Nothing)

        Dim hda, hdb, hdc, hdd As Integer

        hda = Int(Key_MoreKey / 1000)
        hda = hda - (Int(hda / 10) * 10)

        hdb = Int(Key_MoreKey / 100)
        hdb = hdb - (Int(hdb / 10) * 10)

        hdc = Int(Key_MoreKey / 10)
        hdc = hdc - (Int(hdc / 10) * 10)

        hdd = Int(Key_MoreKey / 1)
        hdd = hdd - (Int(hdd / 10) * 10)


        Dim Hd_All As Integer
        ' The eight digits are joined in order, so 5382 and 1470 give 53821470, which still fits
        ' in an Integer.
        Hd_All = Hd_a * 10000000 + Hd_aa * 1000000 + HD_b * 100000 + Hd_bb * 10000 + hda * 1000 + hdb * 100 + hdc * 10 + hdd


        Dim Rinum_1, Rinum_2, Rinum_3 As Integer
        Dim Rinum_4, Rinum_5, Rinum_6, Rinum_7 As Integer
        Dim Rinum_11, Rinum_12, Rinum_13 As String

        ' Empty or non-numeric boxes count as 0 instead of failing.
        If IsNumeric(Text1.Text) Then
            Rinum_1 = CInt(Text1.Text)
        Else
            Rinum_1 = 0
        End If

        If IsNumeric(Text2.Text) Then
            Rinum_2 = CInt(Text2.Text)
        Else
            Rinum_2 = 0
        End If

        If IsNumeric(Text3.Text) Then
            Rinum_3 = CInt(Text3.Text)
        Else
            Rinum_3 = 0
        End If

        If IsNumeric(Text4.Text) Then
            Rinum_4 = CInt(Text4.Text)
        Else
            Rinum_4 = 0
        End If

        If IsNumeric(Text5.Text) Then
            Rinum_5 = CInt(Text5.Text)
        Else
            Rinum_5 = 0
        End If

        If IsNumeric(Text6.Text) Then
            Rinum_6 = CInt(Text6.Text)
        Else
            Rinum_6 = 0
        End If
        If IsNumeric(Text7.Text) Then
            Rinum_7 = CInt(Text7.Text)
        Else
            Rinum_7 = 0
        End If


        Rinum_11 = Text8.Text
        Rinum_12 = Text9.Text
        Rinum_13 = Text10.Text
        Dim RINUM_14 As String = Text11.Text


        Dim RINUM_All As Integer
        ' This assumes one digit per box, with Text1 as the highest digit and Text7 as the lowest.
        ' A box holding several digits adds into its neighbours' places.
        RINUM_All = Rinum_1 * 1000000 + Rinum_2 * 100000 + Rinum_3 * 10000 + Rinum_4 * 1000 + Rinum_5 * 100 + Rinum_6 * 10 + Rinum_7

        ' The four boxes are compared only as one joined string, so it doesn't matter how the
        ' characters are split between them.
        Dim RINAME_AFTER1 As String = Rinum_11 & Rinum_12 & Rinum_13 & RINUM_14

        Dim Aa_ As Integer
        Dim Aacode, Bbcode, Cccode, Ddcode As String
        Dim RiTheDecode As String
        Dim Maan(30) As String

        ' Every digit is weighted 1000 except Hd_bb, which is weighted 100. For 5,3,8,2 and
        ' 1,4,7,0 this gives 28200, so GetLetter receives 56, 70, 94 and 141.
        Aa_ = Hd_a * 1000 + Hd_aa * 1000 + HD_b * 1000 + Hd_bb * 100 + hda * 1000 + hdb * 1000 + hdc * 1000 + hdd * 1000
        Aacode = GetLetter(Int(Aa_ / 500))
        Bbcode = GetLetter(Int(Aa_ / 400))
        Cccode = GetLetter(Int(Aa_ / 300))
        Ddcode = GetLetter(Int(Aa_ / 200))

        RiTheDecode = Aacode & Bbcode & Cccode & Ddcode

        ' Mensa gets Maan before either message below reads its entries.
        Mensa(Maan)

        ' Both the number and the letter code must match. If either fails, execution falls through
        ' to ERRORS.
        If GetCorrectPass(Hd_All) = RINUM_All And RiTheDecode = RINAME_AFTER1 Then
            'Registering the key
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Winchofrac", "Number", GetCorrectPass(Hd_All))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Jaisoffrac", "Number", GetCorrectPass(hda * 1000 + hdb * 100 + hdc * 10 + hdd))
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Windfrfrac", "Word", "DWORD")
            ' With the example digits this writes 5+8+23 = 36 here, (3+2)*16 = 80 next, and
            ' 5-3+8*2 = 18 after that.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Viewcamfrac", "Number", Hd_a + HD_b + 23)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Acrodafrac", "Number", (Hd_aa + Hd_bb) * 16)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSK_pafrac", "Number", Hd_a - Hd_aa + HD_b * Hd_bb)

            Hairu = True
            MsgBox(Maan(19) + Maan(20) + Maan(24) + Maan(13) + Maan(22) + Maan(16) + Maan(18) + Maan(12) + Maan(28) + Maan(16) + Maan(7) + Maan(6) + Maan(9) + Maan(6))
            ' Jumping past ERRORS keeps Hairu at True and skips the failure message and the
            ' closing of Form1.
            GoTo FINISH
        End If

' This point is reached both from On Error and by falling through after a failed check.
ERRORS:
        Hairu = False
        MsgBox(Maan(10) + Maan(2) + Maan(3) + Maan(12) + Maan(14) + Maan(23) + Maan(5) + Maan(3) + Maan(19) + Maan(16) + Maan(7) + Maan(6) + Maan(9) + Maan(6))

        Form1.Close()
        Form1.Dispose()

FINISH:
        Me.Close()
        Me.Dispose()
    End Sub
	
	
	''' <summary>
	''' Reads the same two registry values as Command5_Click and shows them to the user in shifted
	''' form.
	''' </summary>
	Private Sub frmGetLog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Text1.Select()

        Dim GOOGLY, Jokes As Integer
        Dim C1, C2, C3, C4 As Integer
        Dim E1, E2, E3, E4 As Integer

        GOOGLY = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Winsoffrac", "Number", Nothing)

        C1 = Int(GOOGLY / 1000)
        C1 = C1 - (Int(C1 / 10) * 10)

        C2 = Int(GOOGLY / 100)
        C2 = C2 - (Int(C2 / 10) * 10)

        C3 = Int(GOOGLY / 10)
        C3 = C3 - (Int(C3 / 10) * 10)

        C4 = Int(GOOGLY / 1)
        C4 = C4 - (Int(C4 / 10) * 10)

        Jokes = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\MyLocafrac", "Number", Nothing)

        E1 = Int(Jokes / 1000)
        E1 = E1 - (Int(E1 / 10) * 10)

        E2 = Int(Jokes / 100)
        E2 = E2 - (Int(E2 / 10) * 10)

        E3 = Int(Jokes / 10)
        E3 = E3 - (Int(E3 / 10) * 10)

        E4 = Int(Jokes / 1)
        E4 = E4 - (Int(E4 / 10) * 10)


        ' Digits 0–4 gain 5 and digits 5–9 lose 5, which is (d + 5) mod 10. So 5382 becomes 0837
        ' and 1470 becomes 6925.
        If C1 <= 4 Then
            C1 = C1 + 5
        Else
            C1 = C1 - 5
        End If

        If C2 <= 4 Then
            C2 = C2 + 5
        Else
            C2 = C2 - 5
        End If

        If C3 <= 4 Then
            C3 = C3 + 5
        Else
            C3 = C3 - 5
        End If

        If C4 <= 4 Then
            C4 = C4 + 5
        Else
            C4 = C4 - 5
        End If

        If E1 <= 4 Then
            E1 = E1 + 5
        Else
            E1 = E1 - 5
        End If

        If E2 <= 4 Then
            E2 = E2 + 5
        Else
            E2 = E2 - 5
        End If
        If E3 <= 4 Then
            E3 = E3 + 5
        Else
            E3 = E3 - 5
        End If
        If E4 <= 4 Then
            E4 = E4 + 5
        Else
            E4 = E4 - 5
        End If


        ' Only the second group is padded to four digits. With the example, the label shows
        ' "8376925": the first group's leading zero drops, leaving seven characters instead of
        ' eight.
        Label1.Text = (C1 * 1000 + C2 * 100 + C3 * 10 + C4) & (E1 * 1000 + E2 * 100 + E3 * 10 + E4).ToString("0000")


    End Sub


    ''' <summary>
    ''' Any non-empty text moves focus on, so each box normally takes one typed character. The
    ''' handlers chain Text1, Text2, Text8, Text4, Text5, Text9, Text7, Text3, Text6, Text10, Text11
    ''' and then Command5, mixing number and letter boxes.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        If Text1.Text <> "" Then
            Text2.Focus()
        End If
    End Sub


    Private Sub Text10_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text10.TextChanged
        If Text10.Text <> "" Then
            Text11.Focus()
        End If
    End Sub


    Private Sub Text11_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text11.TextChanged
        If Text11.Text <> "" Then
            Command5.Focus()
        End If
    End Sub


    Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
        If Text2.Text <> "" Then
            Text8.Focus()
        End If
    End Sub

    Private Sub Text3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.TextChanged
        If Text3.Text <> "" Then
            Text6.Focus()
        End If
    End Sub

    Private Sub Text4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.TextChanged
        If Text4.Text <> "" Then
            Text5.Focus()
        End If
    End Sub

    Private Sub Text5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.TextChanged
        If Text5.Text <> "" Then
            Text9.Focus()
        End If
    End Sub


    Private Sub Text6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text6.TextChanged
        If Text6.Text <> "" Then
            Text10.Focus()
        End If
    End Sub
    Private Sub Text7_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text7.TextChanged
        If Text7.Text <> "" Then
            Text3.Focus()
        End If
    End Sub
    Private Sub Text8_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text8.TextChanged
        If Text8.Text <> "" Then
            Text4.Focus()
        End If
    End Sub

    Private Sub Text9_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text9.TextChanged
        If Text9.Text <> "" Then
            Text7.Focus()
        End If
    End Sub

    
    Private Sub Label6_Click(sender As System.Object, e As System.EventArgs) Handles Label6.Click

    End Sub

    Private Sub Label8_Click(sender As System.Object, e As System.EventArgs) Handles Label8.Click

    End Sub
End Class
