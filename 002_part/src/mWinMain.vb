''' <summary>
''' Main runs MYMAIN, which shows a labelled number in a message box, and then ends the program.
''' </summary>
Module mWinMain

    Sub Main()
        MYMAIN()
        End
    End Sub

    Private Sub MYMAIN()
        Dim i As Integer = 1000
        Dim s1, s2 As String
        s1 = "Meine Zahl: "
        ' Str puts a leading space before a positive number, giving " 1000".
        s2 = Str(i)
        MsgBox(s1 & s2, , "Ausgabe-Box") ' < MsgBox Box anzeigen
    End Sub

End Module
