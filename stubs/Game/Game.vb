' Stand-in for the game (Game<view distance>.exe), which is not to be had here: it appends the name
' it was started under and the arguments it was given to game.log in its folder. An argument that
' holds a space, or is empty, is written in quotes.
Module Game

    Sub Main()
        Dim exe = Reflection.Assembly.GetEntryAssembly().Location
        Dim args = Environment.GetCommandLineArgs().Skip(1).Select(Function(a) If(a.Contains(" ") OrElse a = "", """" & a & """", a))
        File.AppendAllText(Path.Combine(Path.GetDirectoryName(exe), "game.log"), Path.GetFileName(exe) & " " & String.Join(" ", args) & Environment.NewLine)
    End Sub
End Module
