' Shows ten message boxes one after another, each waiting for OK, then ends the process.
Option Strict On
Option Explicit On 

Imports Microsoft.VisualBasic
Imports System

Module mWinMain

  <STAThread()> _
  Sub Main()
    MYMAIN()
    End
  End Sub

  Private Sub MYMAIN()
    Dim I As Integer

    For I = 1 To 10
      ' Str puts a space before positive numbers where a minus sign would go.
      MsgBox(" Hier zähle ich !!! " & Str(I), MsgBoxStyle.Information Or _
        MsgBoxStyle.OkOnly, "Programm-Meldung")
    Next I

  End Sub

End Module
