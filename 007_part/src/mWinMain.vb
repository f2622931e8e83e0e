''' <summary>
''' Prompts for a name, greets it in a message box unless empty, then ends the process.
''' </summary>
Module mWinMain
<STAThread()> _
Public Sub Main()
    MYMAIN()
    End
End Sub

Private Sub MYMAIN()
    Dim N As String
    N = InputBox("Wie heißt du ?", "Eingabe-Titel", Nothing, 0, 0)
    ' Cancelling the input dialog also returns an empty string, so no greeting appears.
    If N <> "" Then
        MsgBox("Es freut mich, " & N & ", dich echt kennen zu lernen!!! ", , "Ausgabe-Titel")
    End If
End Sub

End Module
