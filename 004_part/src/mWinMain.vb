' Writes a line to a file, then reads it back, showing a message box after each step.
Imports System.IO.File

Public Module mWinMain

	<STAThread()>
	Sub Main()
		MyMain()
		End
	End Sub

    Private Sub MyMain()
        Dim str As String
        str = "Meine Datei !!!"
        FileOpen(1, "DateiName.txt", OpenMode.Output, OpenAccess.Write)
        WriteLine(1, str)                      ' Schreibt eine Set laut string in die Datei.
        FileClose(1)
        MsgBox("Es wurde was geschrieben !!!", , "Ausgabe-Box")
        FileOpen(1, "DateiName.txt", OpenMode.Input, OpenAccess.Read)
        ' WriteLine stored the text in double quotes, and LineInput keeps them, so they show in
        ' the message.
        str = LineInput(1)
        FileClose(1)
        MsgBox("Es wurde: " & str & " gelesen !!!", , "Ausgabe-Box")
    End Sub

End Module
