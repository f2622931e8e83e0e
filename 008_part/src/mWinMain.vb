''' <summary>
''' Rolls one die, shows the result, then ends.
''' </summary>
Module mWinMain
  Sub Main()
    'Startup-Code
    MYMAIN()
    End
  End Sub

  Private Function Random(ByVal HoechstWert As Integer) As Integer
    ' Rnd is below 1, so 6 yields 1 to 6.
    Return Int(Rnd() * HoechstWert) + 1
  End Function

  Private Sub MYMAIN()
    Dim ret As Integer
    Dim sret As String

    Randomize()

    ret = Random(6)

    ' Str's leading space separates the number from "Zahl".
    sret = Str(ret)

    MsgBox("es wurde die Zahl" & sret & " gewürfelt !!!", , "Ausgabe-Box")
  End Sub

End Module
