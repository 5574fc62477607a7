' Stand-in for Windows' command interpreter (cmd.exe), for a machine that lacks it. It takes what
' frm_Main.RunCMDCom passes: "/K" or "/C", then the command and its arguments. It runs the command and
' returns, as it has no window to keep open. Only "dir" is done: it lists the current folder, and with
' "/W" it lists the names alone in columns, folders in brackets.
Imports System.IO

Module cmd

	Sub Main(args As String())
		If args.Length < 2 OrElse args(1).ToLower() <> "dir" Then
			Console.Error.WriteLine("This stand-in runs dir alone.")
			Environment.Exit(1)
		End If

		Dim folder As String = Directory.GetCurrentDirectory()
		Dim names As New List(Of String)
		For Each d As String In Directory.GetDirectories(folder)
			names.Add("[" & Path.GetFileName(d) & "]")
		Next
		For Each f As String In Directory.GetFiles(folder)
			names.Add(Path.GetFileName(f))
		Next
		names.Sort(StringComparer.OrdinalIgnoreCase)

		Console.WriteLine(" Directory of " & folder)
		Console.WriteLine()
		If Array.Exists(args, Function(a) a.ToUpper() = "/W") Then
			Dim width As Integer = names.Select(Function(n) n.Length).DefaultIfEmpty(0).Max() + 2
			Dim perLine As Integer = Math.Max(1, 79 \ width)
			For i As Integer = 0 To names.Count - 1
				Console.Write(names(i).PadRight(width))
				If (i + 1) Mod perLine = 0 OrElse i = names.Count - 1 Then Console.WriteLine()
			Next
		Else
			names.ForEach(AddressOf Console.WriteLine)
		End If
	End Sub

End Module
