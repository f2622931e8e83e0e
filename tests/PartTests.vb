' Starts each part's App.exe under Mono (on the Xvfb display the test run was given) and reads
' the boxes it shows through xdotool and xclip, as ../shared/JOBS.md describes.
Imports System.IO
Imports Xunit

Public Class PartTests

    ''' <summary>
    ''' Test output folder; for a path like root/tests/bin/Debug/net8.0, Run climbs four parents to
    ''' reach root and takes "Debug" from Bin.Parent.Name as the configuration folder of the part's
    ''' build.
    ''' </summary>
    Private Shared ReadOnly Bin As New DirectoryInfo(AppContext.BaseDirectory)

    Private Shared Function Tool(file As String, args As String) As String
        ' Reads all of standard output before waiting for exit, so a tool with long output cannot
        ' block on a full pipe; the result is trimmed.
        Dim p = Process.Start(New ProcessStartInfo(file, args) With {.RedirectStandardOutput = True})
        Dim output = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return output.Trim()
    End Function

    ' Runs the part in folder, answers every box with Return (typing into the input box first)
    ' and returns "title / text" of each box in order; the input box gives its title alone.
    Private Shared Function Run(part As String, Optional typed As String = "", Optional folder As String = Nothing) As List(Of String)
        Dim root = Bin.Parent.Parent.Parent.Parent.FullName
        Dim exe = Path.Combine(root, part & "_part", "src", "bin", Bin.Parent.Name, "net48", "App.exe")
        ' Without a folder, each run gets a fresh temporary working directory, so files a part
        ' writes never carry over between runs.
        Dim app = Process.Start(New ProcessStartInfo("mono", exe) With {.WorkingDirectory = If(folder, Directory.CreateTempSubdirectory().FullName)})
        Dim boxes As New List(Of String), seen As New HashSet(Of String)
        Dim deadline = Date.Now.AddSeconds(60)
        ' Polls every 200 ms until the part exits; each pass checks the 60-second deadline, so a
        ' hanging part fails with the boxes seen so far.
        Do Until app.WaitForExit(200)
            Assert.True(Date.Now < deadline, part & " hangs after " & String.Join(", ", boxes))
            ' Takes the last visible top-level window id; the seen set makes each box handled
            ' once, and an empty result means no box is up yet.
            Dim w = Tool("xdotool", "search --onlyvisible --maxdepth 1 --name .").Split(vbLf).Last()
            If w = "" OrElse Not seen.Add(w) Then Continue Do
            Threading.Thread.Sleep(300)
            If Tool("xdotool", "getwindowname " & w) = "Eingabe-Titel" Then
                boxes.Add("Eingabe-Titel")
                Tool("xdotool", "mousemove --window " & w & " 20 20")
                If typed <> "" Then Tool("xdotool", "type """ & typed & """")
            Else
                ' Empties the clipboard first, so text copied from the previous box is not read as
                ' this one.
                Process.Start("xclip", "-selection clipboard -i /dev/null").WaitForExit()
                Dim lines() As String = {}
                ' Retries the copy until at least two lines remain after dropping separator lines
                ' starting with "---", leaving title and text as lines(0) and lines(1).
                Do While lines.Length < 2 AndAlso Date.Now < deadline
                    Tool("xdotool", "key --window " & w & " ctrl+c")
                    lines = Tool("xclip", "-o -selection clipboard").Split(vbLf).Where(Function(l) Not l.StartsWith("---")).ToArray()
                Loop
                boxes.Add(lines(0) & " / " & lines(1))
            End If
            ' Return closes each box; for the input box it also confirms the typed text.
            Tool("xdotool", "key --window " & w & " Return")
        Loop
        Assert.Equal(0, app.ExitCode)
        Return boxes
    End Function

    <Fact> Public Sub Part001ShowsTenTimesTen()
        ' The double space is the " / " joiner followed by box text " 100", which itself begins
        ' with a space.
        Assert.Equal({"Programm-Meldung /  100"}, Run("001"))
    End Sub

    <Fact> Public Sub Part002ShowsLabelledNumber()
        Assert.Equal({"Ausgabe-Box / Meine Zahl:  1000"}, Run("002"))
    End Sub

    <Fact> Public Sub Part003RepeatsWarningFiveTimes()
        Assert.Equal(Enumerable.Repeat("App / Achtung, das Programm wird noch wiederholt !!!", 5), Run("003"))
    End Sub

    <Fact> Public Sub Part004WritesAndReadsFile()
        Dim folder = Directory.CreateTempSubdirectory().FullName
        Assert.Equal({"Ausgabe-Box / Es wurde was geschrieben !!!",
                      "Ausgabe-Box / Es wurde: ""Meine Datei !!!"" gelesen !!!"}, Run("004", folder:=folder))
        ' The file must hold exactly the quoted text and one line break, CRLF or LF.
        Assert.Matches("^""Meine Datei !!!""\r?\n$", File.ReadAllText(Path.Combine(folder, "DateiName.txt")))
    End Sub

    <Fact> Public Sub Part005RefusesWithdrawalAboveBalance()
        Assert.Equal({"App / Auszahlung ist leider nicht möglich, da zuwenig Geld auf Konto"}, Run("005"))
    End Sub

    <Fact> Public Sub Part006CountsOneToTen()
        Assert.Equal(Enumerable.Range(1, 10).Select(Function(n) "Programm-Meldung /  Hier zähle ich !!!  " & n), Run("006"))
    End Sub

    <Fact> Public Sub Part007GreetsTypedNameAndNoneForEmptyAnswer()
        Assert.Equal({"Eingabe-Titel", "Ausgabe-Titel / Es freut mich, Anna Maier, dich echt kennen zu lernen!!! "}, Run("007", "Anna Maier"))
        ' With nothing typed, only the input box appears before the part exits.
        Assert.Equal({"Eingabe-Titel"}, Run("007"))
    End Sub

    <Fact> Public Sub Part008RollsOneToSix()
        Dim boxes = Run("008")
        Assert.Single(boxes)
        ' The roll is random, so any single value from 1 to 6 passes.
        Assert.Matches("^Ausgabe-Box / es wurde die Zahl [1-6] gewürfelt !!!$", boxes(0))
    End Sub

End Class
