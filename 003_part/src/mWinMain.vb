' Shows a warning box five times in a counted loop, then ends the application.
Option Strict Off
Module mWinMain
	<STAThread>
	Sub Main()
		MYMAIN() 'Hier geht's an den Start-Code
		End
	End Sub
	Private Sub MYMAIN()
		'-------------------------------------------
		'Weil Do-Schleifen ohne Ende nicht laufen,
		'oder der Kriegsfall nicht eintritt?????????????
		'-------------------------------------------
		Dim i As Integer = 5

		' The test comes after the body, so i runs 5 to 1: five boxes.
		Do
			MsgBox("Achtung, das Programm wird noch wiederholt !!!")
			i = i - 1
		Loop Until i = 0

	End Sub
End Module
