Imports System.IO
Imports mts_to_mp4_Genscript2
Imports Xunit

''' <summary>
''' xUnit makes a new instance for each test, so every test gets its own form and its own temporary
''' folder, which Dispose removes afterwards.
''' </summary>
Public Class FrmMainTests
	Implements IDisposable

	Declare Function open Lib "libc" (path As String, flags As Integer, mode As Integer) As Integer
	Declare Function dup Lib "libc" (fd As Integer) As Integer
	Declare Function dup2 Lib "libc" (oldFd As Integer, newFd As Integer) As Integer
	Declare Function close Lib "libc" (fd As Integer) As Integer

	''' <summary>
	''' The scripts the tests expect change into this folder after switching to drive c.
	''' </summary>
	Const HandBrakeDefault As String = "C:\Cscript\HandBrakeCLI-1.4.2-win-x86_64"

	' The space in the folder's name must stay inside the script's quoted paths.
	Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "my videos " & Path.GetRandomFileName())
	Private ReadOnly form As New frm_Main()

	Public Sub New()
		Directory.CreateDirectory(folder)
		' Two files match the "*.mts" pattern and one does not, so loading shows what the filter
		' keeps and drops.
		For Each name As String In {"clip01.mts", "clip02.mts", "notes.txt"}
			File.WriteAllText(Path.Combine(folder, name), "")
		Next
		form.Show()
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		form.Dispose()
		' The recursive delete also removes listing.out, which the command test leaves in the
		' folder.
		Directory.Delete(folder, True)
	End Sub

	Private Function Ctl(Of T As Control)(name As String) As T
		' Only the form's direct children are searched; an unknown name throws at the index rather
		' than returning Nothing.
		Return CType(form.Controls.Find(name, False)(0), T)
	End Function

	Private Sub Click(name As String)
		Ctl(Of Button)(name).PerformClick()
	End Sub

	Private Function Items(name As String) As String()
		Return Ctl(Of ListBox)(name).Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray()
	End Function

	' Loads the test folder; GetFiles' order is the file system's, so the files are looked up by name.
	Private Function LoadFolder() As String()
		Ctl(Of TextBox)("txt_loadpath").Text = folder
		Click("btn_Load")
		Return Items("ListBox1")
	End Function

	Private Shared Function ScriptLine(file As String) As String
		' Builds one expected script line: for "...\clip01.mts" the last four characters are cut,
		' giving the output "...\clip01_720.mp4", and the line ends with a space.
		Return "HandBrakeCLI --preset=""Very Fast 720p30"" -i """ & file & """ -o """ & file.Substring(0, file.Length - 4) & "_720.mp4"" "
	End Function

	<Fact>
	Public Sub Start_ShowsTheSettings()
		' path.txt beside the executable holds the expected load path; trimming drops trailing
		' whitespace such as a line break.
		Dim shipped As String = File.ReadAllText(Path.Combine(Application.StartupPath, "path.txt")).Trim()
		Assert.Equal(HandBrakeDefault, Ctl(Of TextBox)("txt_handbrake").Text)
		Assert.Equal(shipped, Ctl(Of TextBox)("txt_loadpath").Text)
		Assert.Equal("*.mts", Ctl(Of ComboBox)("cbo_file").Text)
	End Sub

	<Fact>
	Public Sub Load_ListsTheMatchingFiles_AndClearsOnNoMatch()
		Dim files As String() = LoadFolder()
		Assert.Equal({"clip01.mts", "clip02.mts"}, files.Select(Function(f) Path.GetFileName(f)).OrderBy(Function(n) n))
		Assert.All(files, Sub(f) Assert.Equal(folder, Path.GetDirectoryName(f)))
		Assert.Equal({"clip01", "clip02"}, Items("ListBox3").OrderBy(Function(n) n))

		' The test expects the third pattern to match none of the three files, and a load with no
		' match must empty both lists.
		Ctl(Of ComboBox)("cbo_file").SelectedIndex = 2
		Click("btn_Load")
		Assert.Empty(Items("ListBox1"))
		Assert.Empty(Items("ListBox3"))
	End Sub

	<Fact>
	Public Sub LoadScript_WritesTheSelectedFiles()
		Dim files As String() = LoadFolder()
		' Selects the second loaded file, so the script should hold files(1) alone.
		Ctl(Of ListBox)("ListBox1").SetSelected(1, True)
		Ctl(Of TextBox)("txt_run").Text = "old"
		Click("btn_loadscript")
		Assert.Equal("c:" & vbCr & "cd " & HandBrakeDefault & vbCr & ScriptLine(files(1)) & vbCr, Ctl(Of RichTextBox)("rtb_script").Text)
		Assert.Equal("", Ctl(Of TextBox)("txt_run").Text)
	End Sub

	<Fact>
	Public Sub LoadScript_WithNothingSelected_WritesTheLineBreakAlone()
		LoadFolder()
		Ctl(Of RichTextBox)("rtb_script").Text = "old"
		Click("btn_loadscript")
		' With no selection even the drive and cd lines are left out, and only one line break
		' replaces the old text.
		Assert.Equal(vbCr, Ctl(Of RichTextBox)("rtb_script").Text)
	End Sub

	<Fact>
	Public Sub LoadAllScript_WritesEveryFileInReverseOrder()
		Dim files As String() = LoadFolder()
		' Selecting the first file shows that the selection is ignored: every file is written, the
		' last one first.
		Ctl(Of ListBox)("ListBox1").SetSelected(0, True)
		Click("btn_loadallscript")
		Assert.Equal("c:" & vbCr & "cd " & HandBrakeDefault & vbCr & ScriptLine(files(1)) & vbCr & ScriptLine(files(0)) & vbCr,
			Ctl(Of RichTextBox)("rtb_script").Text)
	End Sub

	<Fact>
	Public Sub SelectAll_SelectsTheWholeScript()
		LoadFolder()
		Click("btn_loadallscript")
		Click("Btn_copy")
		Dim script As RichTextBox = Ctl(Of RichTextBox)("rtb_script")
		Assert.Equal(script.Text, script.SelectedText)
	End Sub

	' cmd.exe (stubs/ on PATH) writes to the standard output that it inherits, here led into a file.
	<Fact>
	Public Sub RunAsCommand_ListsTheWorkingFolderWide()
		Dim listing As String = Path.Combine(folder, "listing.out")
		Dim workingFolder As String = Environment.CurrentDirectory
		' The test's own standard output is saved so the finally block can put it back.
		Dim stdout As Integer = dup(1)
		Dim fd As Integer = open(listing, 577, &O644) ' O_WRONLY | O_CREAT | O_TRUNC
		' Descriptor 1 now points at the file and is inherited by the command, so the extra
		' descriptor is closed.
		dup2(fd, 1)
		close(fd)
		Try
			' The command lists the current folder, so the test moves into its folder and moves
			' back in finally.
			Environment.CurrentDirectory = folder
			Click("btn_command")
			' The listing comes from another process that may still be running when the click
			' returns, so the file is polled for up to 30 seconds until the last sorted name
			' appears.
			Dim deadline As Date = Now.AddSeconds(30)
			While Not File.ReadAllText(listing).Contains("notes.txt") AndAlso Now < deadline
				Threading.Thread.Sleep(100)
			End While
		Finally
			Environment.CurrentDirectory = workingFolder
			dup2(stdout, 1)
			close(stdout)
		End Try
		Dim lines As String() = File.ReadAllLines(listing)
		Assert.Contains(" Directory of " & folder, lines)
		' With /W the four names (longest 11 characters) get width 13, and 79 \ 13 = 6 per line,
		' so all of them fit on one line, sorted with clip01.mts first.
		Assert.Contains(lines, Function(l) l.StartsWith("clip01.mts") AndAlso l.Contains("clip02.mts") AndAlso l.Contains("notes.txt"))
	End Sub

End Class
