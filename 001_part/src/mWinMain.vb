''' <summary>
''' Main calls MYMAIN to display 10 * 10, then End stops the process.
''' </summary>
Public Module mWinMain

    Sub Main()
        MYMAIN()
        End
    End Sub

    Private Sub MYMAIN()
        Dim a As Int32 = 10
        Dim c As Int32 = 10
        Dim b As Int32 = a * c
        ' Str puts a leading space before non-negative numbers, so the box reads " 100".
        MsgBox(Str(b), MsgBoxStyle.Information, "Programm-Meldung")
    End Sub

End Module
