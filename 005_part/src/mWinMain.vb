' Main runs the single withdrawal check on fixed local integers, then ends the program.
Option Strict On
Option Explicit On 

Module mWinMain
    Sub Main()
        MYMAIN()
        End
    End Sub
    Private Sub MYMAIN()
        Dim Kontostand As Integer = 100
        Dim Auszahlungsbetrag As Integer
        Dim Guthaben As Integer = 100

        Auszahlungsbetrag = 101

        ' Strict less-than lets an amount equal to the balance through; here 101 exceeds 100, so
        ' the refusal message shows.
        If Kontostand < Auszahlungsbetrag Then
            MsgBox("Auszahlung ist leider nicht möglich, da zuwenig Geld auf Konto")

        Else
            MsgBox("Auszahlung ist möglich")
            Guthaben = Kontostand - Auszahlungsbetrag

        End If

    End Sub

End Module
