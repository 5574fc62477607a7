' Builds a batch of HandBrakeCLI conversion commands for video files in a chosen folder. On load,
' the folder box is filled from path.txt next to the executable. Loading lists the matching files
' in two list boxes, with full paths in ListBox1 and bare names in ListBox3. The script buttons
' turn ListBox1 entries into commands in rtb_script.
Imports System.IO

Public Class frm_Main

	Public TV_path As String

	Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

		FileOpen(1, Application.StartupPath & "\handbrake.txt", OpenMode.Input)
		Input(1, TV_path)   ' Read the data.
		FileClose(1)

		txt_handbrake.Text = "C:\Cscript\HandBrakeCLI-1.4.2-win-x86_64"
		' TV_path ends up holding the first field of path.txt, which becomes the folder shown and
		' searched.
		FileOpen(1, Application.StartupPath & "\path.txt", OpenMode.Input)
		Input(1, TV_path)   ' Read the data.
		FileClose(1)

		txt_loadpath.Text = TV_path

		' Index 1 needs cbo_file to hold at least two entries; its text is the search pattern used
		' when loading.
		cbo_file.SelectedIndex = 1 'set video .mts


	End Sub

	Private Sub btn_Load_Click(sender As Object, e As EventArgs) Handles btn_Load.Click
		ListBox1.Items.Clear()
		ListBox3.Items.Clear()

		' The combo text is a wildcard such as "*.mts", and only the top folder is searched.
		Dim TV_files As String() = System.IO.Directory.GetFiles(txt_loadpath.Text, cbo_file.Text)

		Dim TV_filename As String

		For Each TV_file As String In TV_files

			' Both lists are filled in step, so the same index refers to the same file in each.
			ListBox1.Items.Add(TV_file) 'add filename include Extend

			TV_filename = Path.GetFileNameWithoutExtension(TV_file) 'only Filename without extend
			ListBox3.Items.Add(TV_filename)


		Next
	End Sub

	Private Sub btn_loadscript_Click(sender As Object, e As EventArgs) Handles btn_loadscript.Click

		Dim stext, fld1, fld2, fld10 As String
		stext = ""
		Dim nLen As Integer

		rtb_script.Clear()

		fld1 = ""
		fld2 = ""
		fld10 = ""

		stext = ""

		If ListBox1.SelectedItems.Count > 0 Then

			' The script switches to drive C and the HandBrake folder so that HandBrakeCLI can be
			' called without a path.
			rtb_script.AppendText("c:")
			rtb_script.AppendText(vbCr)
			rtb_script.AppendText("cd " & txt_handbrake.Text)


			For Each x In ListBox1.SelectedItems
				fld1 = ListBox1.GetItemText(x)
				' Assumes a dot plus three-letter extension, e.g. "D:\v\clip01.mts" gives
				' "D:\v\clip01_720.mp4". A path under 4 characters makes Substring throw.
				nLen = fld1.Length - 4 ' -4 for get length checked kw delete .Mpg pr .Mts
				fld2 = fld1.Substring(0, nLen) & "_720.mp4"
				stext = "HandBrakeCLI --preset=""Very Fast 720p30"" -i """ & fld1 & """ -o """ & fld2 & """ "

				rtb_script.AppendText(vbCr)
				rtb_script.AppendText(stext)

			Next

		End If

		rtb_script.AppendText(vbCr)
		' fld10 is never assigned, so this clears txt_run.
		txt_run.Text = fld10


	End Sub

	Private Sub Btn_copy_Click(sender As Object, e As EventArgs) Handles Btn_copy.Click
		rtb_script.Focus()
		' This only selects the text; the user still copies it.
		rtb_script.SelectAll()
	End Sub

	Private Sub btn_command_Click(sender As Object, e As EventArgs) Handles btn_command.Click
		RunCMDCom("dir", "/W", True)
	End Sub


	Sub RunCMDCom(ByVal command As String, ByVal arguments As String, ByVal permanent As Boolean)
		Dim p As Process = New Process()
		Dim pi As ProcessStartInfo = New ProcessStartInfo()
		' "/K" keeps the console open and "/C" closes it, so the command button gives " /K dir
		' /W".
		pi.Arguments = " " + If(permanent = True, "/K", "/C") + " " + command + " " + arguments
		pi.FileName = "cmd.exe"
		p.StartInfo = pi
		p.Start()
	End Sub


	Private Sub btn_loadallscript_Click(sender As Object, e As EventArgs) Handles btn_loadallscript.Click

		Dim stext, fld1, fld2, fld10 As String
		stext = ""
		Dim nLen As Integer

		rtb_script.Clear()

		fld1 = ""
		fld2 = ""
		fld10 = ""

		stext = ""

		rtb_script.AppendText("c:")
		rtb_script.AppendText(vbCr)
		rtb_script.AppendText("cd " & txt_handbrake.Text)


		' Walking backwards writes the commands in reverse list order.
		For i As Integer = ListBox1.Items.Count - 1 To 0 Step -1
			fld1 = ListBox1.GetItemText(ListBox1.Items(i))
			nLen = fld1.Length - 4 ' -4 for get length checked kw delete .Mpg pr .Mts
			fld2 = fld1.Substring(0, nLen) & "_720.mp4"
			stext = "HandBrakeCLI --preset=""Very Fast 720p30"" -i """ & fld1 & """ -o """ & fld2 & """ "

			rtb_script.AppendText(vbCr)
			rtb_script.AppendText(stext)
		Next
		rtb_script.AppendText(vbCr)
		txt_run.Text = fld10
	End Sub
End Class
