Option Strict Off
Option Explicit On

Public Class File_Select
    ''' <summary>
    ''' Set by the Catch blocks of LoadCalcData and LoadFileData. The OK handler checks and clears
    ''' it, then returns without setting a dialog result or disposing, so the user can pick another
    ''' file.
    ''' </summary>
    Dim FILE_ERR_FLG As Boolean
    ''' <summary>
    ''' A copy of DataType taken when the form is shown. It is written back into DataType after
    ''' acquired or multi-frame data are saved.
    ''' </summary>
    Dim save_dat_typ As Byte
    ''' <summary>
    ''' Only indices 1 to 4 are used. They hold two lower/upper limit pairs that GetDiscrLimits
    ''' reads from an .inf file or fills with defaults.
    ''' </summary>
    Dim tmp_discr_lims(4) As Integer

    ''' <summary>
    ''' Title shared by the form caption and the system open and save dialogs.
    ''' </summary>
    Dim CaptionTitle As String
    ''' <summary>
    ''' Start folder for the dialogs. Each accepted dialog sets it to the chosen file's folder, and
    ''' the OK handler writes it back to the ini file.
    ''' </summary>
    Dim SelectedPath As String
    ''' <summary>
    ''' Filter string for the dialogs, made of description|pattern pairs.
    ''' </summary>
    Dim FilePattern As String
    ''' <summary>
    ''' After an open it is the full path, or empty if the dialog was cancelled. After a save it is
    ''' the bare name. In the save modes Shown first sets it to the mode's ini key name, so the OK
    ''' handler can tell whether the save dialog was accepted.
    ''' </summary>
    Dim SelectedFile As String

    'Local Constants
    ' --------------------------- Local Constants for Ini-File Access ---------------------------
    Const INI_SECT1 As String = "APPLICATION"

    ''' <summary>
    ''' Key names under section APPLICATION that store the last folder used for each save kind. They
    ''' are also put into SelectedFile as markers that no save dialog has been accepted yet.
    ''' </summary>
    Const DAQ_SAVE As String = "Daq_Save"
    Const CALC_SAVE As String = "Calc_Save"
    Const MMP_SAVE As String = "MMP_Save"

    ''' <summary>
    ''' Key names that store the last folder used for each kind of opened file. The OK handler
    ''' writes ADD_OPEN after a reference file is loaded.
    ''' </summary>
    Const DAQ_OPEN As String = "Daq_Open"
    Const MMP_OPEN As String = "MMP_Open"
    Const CALC_OPEN As String = "Calc_Open"
    Const ADD_OPEN As String = "Add_Open"


    ''' <summary>
    ''' Shows the shared save dialog with the current title, folder and filter. On OK it replaces
    ''' SelectedPath and SelectedFile. On cancel both stay as they were, so a save mode's marker in
    ''' SelectedFile survives and the OK handler writes nothing.
    ''' </summary>
    Private Sub ExplorerSave()
        With MdiMain.SaveFileDialog
            ' RestoreDirectory puts the process's current directory back after the dialog closes,
            ' so later relative paths do not depend on where the user browsed.
            .RestoreDirectory = True
            .ShowHelp = False
            .ValidateNames = True
            .Title = CaptionTitle
            .InitialDirectory = SelectedPath
            .Filter = FilePattern

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim path_name As String
                Dim last_pos As Integer

                path_name = .FileName
                SelectedPath = IO.Path.GetDirectoryName(path_name)
                last_pos = path_name.LastIndexOf(IO.Path.DirectorySeparatorChar)
                ' LastIndexOf counts from 0 and Mid from 1, so +2 starts just after the last
                ' separator. For "C:\d\a.pos", last_pos is 4 and Mid starts at character 6, giving
                ' "a.pos". After a save dialog SelectedFile holds only the name; after
                ' ExplorerOpen it holds the full path.
                SelectedFile = Mid(path_name, last_pos + 2, path_name.Length)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shows the open dialog. If the chosen file exists and has an extension, it fills the list
    ''' with the files of that folder that share the extension and selects the chosen one. A cancel
    ''' empties SelectedFile, which Shown and the Explorer button use to stop.
    ''' </summary>
    Private Sub ExplorerOpen()
        Dim path_name As String
        Dim file_pattern As String = String.Empty

        With MdiMain.OpenFileDialog
            .CheckFileExists = True
            .CheckPathExists = True
            .DereferenceLinks = True
            .Multiselect = False
            .RestoreDirectory = True
            .ShowHelp = False
            .ShowReadOnly = False
            .ReadOnlyChecked = False
            .ValidateNames = True
            .Title = CaptionTitle
            .InitialDirectory = SelectedPath
            .Filter = FilePattern

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                path_name = .FileName
                If IO.File.Exists(path_name) Then
                    Dim dir_name As String = IO.Path.GetDirectoryName(path_name)
                    ' GetExtension gives an empty string for a name without an extension, and VB
                    ' compares Nothing with strings as the empty string. Such a file therefore
                    ' leaves the list, the caption and SelectedFile unchanged.
                    If IO.Path.GetExtension(path_name) <> Nothing Then
                        ' For "C:\d\run.p01" the pattern becomes "*.p01", so only files with
                        ' exactly that extension are listed, not every *.p?? file.
                        file_pattern = "*" & IO.Path.GetExtension(path_name)
                        SelectedFile = path_name
                        SelectedPath = dir_name
                        ' GetFiles returns full paths, so every list item is a full path. The load
                        ' and preview routines pass these items straight to file readers.
                        FileListBox.DataSource = My.Computer.FileSystem.GetFiles(dir_name, FileIO.SearchOption.SearchTopLevelOnly, file_pattern)
                        ' The item is found by string equality, so the path must match the one
                        ' GetFiles returned. A change of selection raises SelectedIndexChanged,
                        ' whose handler previews the file in the open modes.
                        FileListBox.SelectedItem = path_name
                        Me.Text = CaptionTitle
                        Button_Ok.Text = "&Open"
                        ' SafeFileName is the name without its folder. It is stored in the shared
                        ' MultiFileName.
                        MultiFileName = MdiMain.OpenFileDialog.SafeFileName
                    End If
                End If
            Else
                SelectedFile = String.Empty
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reads the selected list entry as a series of numbers and draws one vertical line per value
    ''' on pic_graph. Each line is scaled so that the largest value fills the box height. Values sit
    ''' at index 1 upward and are plotted up to max_data.
    ''' </summary>
    Private Sub Preview_Plt()
        Dim max_data As Integer
        Dim max_cts As Long
        Dim x_pos As Integer
        Dim scale_x As Double
        Dim y_base As Integer
        Dim y_pos As Integer
        Dim i As Integer

        ' Elements 0 to 4096.
        Dim tmp_data(4096) As Double
        Dim txt_line As String
        Dim data_idx As Integer

        Dim file_path As String

        Dim Number As Byte()

        max_cts = 0
        txt_Info.Visible = False
        pic_graph.Visible = True
        Try
            ' With nothing selected, SelectedItem is Nothing and the ToString call throws. The
            ' Catch below reports this in a message box.
            If FileListBox.SelectedItem.ToString = String.Empty Then Exit Sub

            file_path = FileListBox.SelectedItem.ToString

            ' The first character after the last dot decides the format. "B" (as in .bcd) is read
            ' as raw bytes, one value per byte; anything else as one number per text line.
            If UCase(Mid(file_path, InStrRev(file_path, ".") + 1, 1)) = "B" Then
                Number = ReadBinaryData(file_path)

                ' Bytes are stored from index 0, one value per byte, in the range 0 to 255. The
                ' loop ends at the end of the bytes or once index 4096 is filled, with data_idx
                ' equal to the number of bytes stored.
                Do While Not Number Is Nothing AndAlso data_idx < Number.Length
                    tmp_data(data_idx) = Number(data_idx)
                    data_idx += 1
                    If data_idx > 4096 Then Exit Do
                Loop

            Else

                Dim FileReader As System.IO.StreamReader
                FileReader = New System.IO.StreamReader(file_path)

                ' This loop leaves data_idx at 33, so in calculation mode the first text line
                ' lands at index 34 and indices 1 to 33 stay zero.
                If fsel_mode = 5 Then
                    data_idx = 1
                    Do
                        data_idx += 1
                    Loop Until data_idx > 32
                End If

                txt_line = FileReader.ReadLine
                Do While Not txt_line Is Nothing
                    data_idx += 1
                    If data_idx > 4096 Then
                        Exit Do
                    End If
                    ' Each line must parse as a number. A non-numeric line makes CDbl throw, and
                    ' the Catch reports it.
                    tmp_data(data_idx) = CDbl(txt_line)
                    txt_line = FileReader.ReadLine
                Loop

                FileReader.Close()
            End If

            ' The plotted range runs from index 1 to data_idx - 1.
            max_data = data_idx - 1
            For i = 1 To max_data
                ' max_cts is a Long, so CLng rounds the largest value to a whole number before it
                ' is used as the scale.
                If tmp_data(i) > max_cts Then max_cts = CLng(tmp_data(i))
            Next

            ' A positive maximum means some value at index 1 or higher is above zero, so max_data
            ' is at least 1 and the width division below cannot divide by zero.
            If max_cts > 0 Then
                With pic_graph
                    Dim grac_1 As System.Drawing.Graphics
                    ' CreateGraphics draws straight onto the control without keeping the image.
                    ' The next repaint of pic_graph erases the plot.
                    grac_1 = .CreateGraphics()
                    ' Refresh repaints the box synchronously first, which clears the previous plot
                    ' before the new lines are drawn.
                    .Refresh()
                    y_base = .Height
                    ' Pixels per value. For a box 400 wide and 4096 values this is about 0.098, so
                    ' many values share one pixel column and overdraw each other.
                    scale_x = .Width / max_data
                    For i = 1 To max_data
                        ' Assigning a Double to an Integer rounds under Option Strict Off. With i
                        ' = 3 and scale_x = 0.5 this gives 1.5, which rounds to 2.
                        x_pos = i * scale_x
                        ' The bar height as a share of the box height. A value of 50 with max_cts
                        ' 200 in a box 100 high gives a bar of 25 pixels, drawn upward from the
                        ' bottom edge.
                        y_pos = tmp_data(i) / max_cts * .Height
                        grac_1.DrawLine(Pens.Black, x_pos, y_base, x_pos, y_base - y_pos)
                    Next
                    grac_1.Dispose()
                End With
            Else
                MsgBox("File only contains zero data!", MsgBoxStyle.Exclamation, " Preview Plot")
            End If
        Catch excep As Exception
            MsgBox(excep.Message, MsgBoxStyle.Exclamation, " Preview Plot")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the selected list entry as plain text, one value per line, capped at 513 lines. Binary
    ''' files are listed byte by byte in decimal.
    ''' </summary>
    Private Sub Preview_Val()
        Dim data_idx As Integer
        Dim txt_line As String = String.Empty
        Dim tmp_text As String = String.Empty
        Dim file_path As String

        Dim Number As Byte()

        pic_graph.Visible = False
        txt_Info.Visible = True
        Try
            If FileListBox.SelectedItem.ToString = String.Empty Then Exit Sub

            file_path = FileListBox.SelectedItem.ToString

            If UCase(Mid(file_path, InStrRev(file_path, ".") + 1, 1)) = "B" Then
                Number = ReadBinaryData(file_path)

                ' Bytes at indices 0 to 512 are listed, at most 513 of them.
                Do While Not Number Is Nothing AndAlso data_idx < Number.Length
                    tmp_text &= Number(data_idx).ToString & vbNewLine

                    data_idx += 1
                    If data_idx > 512 Then
                        Exit Do
                    End If
                Loop

            Else

                Dim FileReader As System.IO.StreamReader
                FileReader = New System.IO.StreamReader(file_path)

                txt_Info.Text = String.Empty
                ' This loop leaves data_idx at 33, so in calculation mode the text loop below
                ' stops after 480 lines instead of 513.
                If fsel_mode = 5 Then
                    For data_idx = 1 To 32
                        txt_Info.Text &= txt_line & vbNewLine
                    Next
                End If

                txt_line = FileReader.ReadLine
                ' Each line is appended before the count is checked. From a start of 0 the loop
                ' stops after the 513th line.
                Do While Not txt_line Is Nothing
                    data_idx += 1
                    tmp_text &= txt_line & vbNewLine
                    txt_line = FileReader.ReadLine
                    If data_idx > 512 Then
                        Exit Do
                    End If
                Loop

                FileReader.Close()

            End If
            txt_Info.ReadOnly = True
            ' Fewer than five characters counts as empty. For example, a file holding the single
            ' line "0" gives three characters (the digit plus a line break).
            If tmp_text.Length < 5 Then
                tmp_text = "No reasonable Content ! "
            End If

            txt_Info.Text = tmp_text

        Catch excep As Exception
            MsgBox(excep.Message, MsgBoxStyle.Exclamation, " Preview Values")
        End Try

    End Sub

    ''' <summary>
    ''' Returns the whole content of the file as a byte array. The length comes from FileInfo, and
    ''' errors pass to the caller's Catch.
    ''' </summary>
    Private Function ReadBinaryData(ByVal path As String) As Byte()

        ' The two-argument FileStream constructor opens with read and write access, so a file that
        ' cannot be opened for writing throws here.
        Dim Bytereader As System.IO.FileStream = New System.IO.FileStream(path, IO.FileMode.Open)

        Dim binReader As System.IO.BinaryReader = New System.IO.BinaryReader(Bytereader)

        Dim fInfo As New IO.FileInfo(path)

        ' CInt throws OverflowException for files longer than Integer.MaxValue bytes.
        Dim numBytes As Integer = CInt(fInfo.Length)

        Dim dataBytes As Byte() = binReader.ReadBytes(numBytes)

        Bytereader.Close()
        binReader.Close()

        Return dataBytes

    End Function


    ''' <summary>
    ''' Builds the name of a companion text file from the selected entry and fsel_mode, then shows
    ''' up to 256 of its lines. The text is also kept in the shared info_text.
    ''' </summary>
    Private Sub Preview_Inf()
        Dim file_ext As String = String.Empty
        Dim file_content As String = String.Empty
        Dim line_content As String
        Dim line_idx As Integer = 0
        Dim file_path As String
        Dim txt_line As String
        Dim TestPath As String

        pic_graph.Visible = False
        txt_Info.Visible = True
        Try
            If FileListBox.SelectedItem.ToString = String.Empty Then Exit Sub
            file_path = FileListBox.SelectedItem.ToString
            ' Mode 3 keeps the file's own last three characters, so a protocol is shown as itself.
            ' Mode 5 shows the .hdr file and modes 1 and 7 show the .inf file. Any other mode
            ' leaves file_ext empty.
            Select Case fsel_mode
                Case 3
                    ' These are the last three characters. For "a.mmp" (length 5), Mid starts at 3
                    ' and gives "mmp".
                    file_ext = Mid(file_path, file_path.Length - 2, 3)
                Case 5
                    file_ext = "hdr"
                Case 1, 7
                    file_ext = "inf"
            End Select

            Dim pot_path As Integer = InStrRev(file_path, ".")
            ' InStrRev returns 0 when there is no dot, and VB treats Nothing as 0 when comparing
            ' with an Integer. A name without a dot simply gets "." plus the extension appended.
            If pot_path = Nothing Then
                file_path &= "." & file_ext
            Else
                ' Three digits just before the dot mark a frame file written by SaveMultiDaq as
                ' name_NNN.ext. Dropping eight characters turns "C:\d\run_001.pos" into
                ' "C:\d\run", giving "C:\d\run.inf", the shared info file of all frames. This
                ' assumes a three-character extension.
                If IsNumeric(Mid(file_path, pot_path - 3, 3)) Then
                    TestPath = Mid(file_path, 1, file_path.Length - 8) & "." & file_ext
                    ' If no shared info file exists, it falls back to the frame file's own name
                    ' with the extension replaced.
                    If Not My.Computer.FileSystem.FileExists(TestPath) Then
                        file_path = Mid(file_path, 1, file_path.Length - 3) & file_ext
                    Else
                        file_path = TestPath
                    End If
                Else
                    ' This replaces the last three characters, so "a.p01" becomes "a.inf". The
                    ' extension is assumed to be three characters long.
                    file_path = Mid(file_path, 1, file_path.Length - 3) & file_ext
                End If
            End If

            Dim FileReader As System.IO.StreamReader
            FileReader = New System.IO.StreamReader(file_path)

            txt_line = FileReader.ReadLine
            ' The line is added before the count is checked, so the loop stops after 256 lines.
            Do While Not txt_line Is Nothing
                line_idx += 1
                line_content = txt_line
                file_content = file_content & line_content & vbNewLine
                txt_line = FileReader.ReadLine
                If line_idx > 255 Then
                    Exit Do
                End If
            Loop

            FileReader.Close()

            txt_Info.ReadOnly = True
            If file_content.Length < 5 Then
                file_content = "No reasonable Content ! "
            End If

            txt_Info.Text = file_content
            ' The shared info_text keeps the last info text shown, for use outside this form.
            info_text = file_content

        Catch excep As Exception
            MsgBox(excep.Message, MsgBoxStyle.Exclamation, " Preview Info")
        End Try
    End Sub

    ''' <summary>
    ''' Reads the .hdr file next to SelectedFile and joins its lines into one string. It then
    ''' extracts the detector number, the data type, the minimum and the sum by searching for fixed
    ''' labels. The results come back through the ByRef parameters, which keep their incoming values
    ''' for any field that fails.
    ''' </summary>
    Private Sub GetHeaderInfo(ByRef data_typ As Byte, ByRef y_minval As Integer, ByRef my_sum As Long)
        Dim Path_Pos As Integer

        Dim txt_line As String

        Path_Pos = InStrRev(SelectedFile, ".")
        ' The file name is cut after its last dot: "a.acd" becomes "a.hdr". SelectedFile keeps
        ' this rewritten name after the method returns.
        SelectedFile = Mid(SelectedFile, 1, Path_Pos) & "hdr"

        Dim len_idx As Integer
        Dim new_len, line_idx As Integer
        Dim value_text As String

        Try
            Dim FileReader As System.IO.StreamReader
            FileReader = New System.IO.StreamReader(SelectedFile)

            txt_line = FileReader.ReadLine
            ' A concatenation never gives Nothing, so the loop ends only through the counter,
            ' after 256 further reads. Reads past the end return Nothing, which adds an empty
            ' piece. An empty file leaves txt_line as Nothing, and the Replace call below then
            ' throws into the Catch.
            Do While Not txt_line Is Nothing
                line_idx += 1
                txt_line = txt_line & vbCr & FileReader.ReadLine
                If line_idx > 255 Then
                    Exit Do
                End If
            Loop

            FileReader.Close()

            ' Removing all CR and LF characters runs each label straight into the previous value.
            ' The searches below therefore find values by their offset from a label and by where
            ' the next label starts.
            Dim file_line As String = txt_line.Replace(vbCr, "").Replace(vbLf, "")
            Dim det_no As Byte

            ' "Detector-No.:" is 13 characters long. The value is read from one character after
            ' the label and parsed as two hexadecimal characters.
            Path_Pos = InStr(file_line, "Detector-No.:") + 13
            value_text = Trim(Mid(file_line, Path_Pos + 1, 2))
            det_no = Convert.ToByte(value_text, 16)

            ' "Data are of Type:" is 17 characters long. After one skipped character, the first
            ' six characters of the value are compared below.
            Path_Pos = InStr(file_line, "Data are of Type:") + 17
            value_text = Trim(Mid(file_line, Path_Pos + 1, 6))

            ' The codes are: detector 1 with Energy gives 1 and Positi gives 2; detector 2 with
            ' Energy gives 2 and Positi gives 4. Any other detector or word leaves data_typ as
            ' passed in.
            If det_no = 1 Then
                If value_text = "Energy" Then data_typ = 1
                If value_text = "Positi" Then data_typ = 2
            ElseIf det_no = 2 Then
                If value_text = "Energy" Then data_typ = 2
                If value_text = "Positi" Then data_typ = 4
            End If

            ' "Minimum of Data:" is 16 characters, so +17 skips the label and one more character.
            ' The value is everything from there up to the "Maximum of Data:" label, trimmed.
            Path_Pos = InStr(file_line, "Minimum of Data:") + 17
            len_idx = InStr(file_line, "Maximum of Data:")
            new_len = len_idx - Path_Pos
            value_text = Trim(Mid(file_line, Path_Pos, new_len))

            y_minval = CInt(value_text)


            ' "Sum over all Data:" is 18 characters, and +19 again skips one more character. The
            ' value ends where "Calculation History:" begins.
            Path_Pos = InStr(file_line, "Sum over all Data:") + 19
            len_idx = InStr(file_line, "Calculation History:")
            new_len = len_idx - Path_Pos
            value_text = Trim(Mid(file_line, Path_Pos, new_len))

            my_sum = CLng(value_text)

        Catch excep As Exception
            MsgBox(excep.Message, MsgBoxStyle.Exclamation, " Load Calc-File")
        End Try
    End Sub

    ''' <summary>
    ''' Reads the .inf file next to SelectedFile and returns three characters found after the
    ''' "INI-File" label. It returns an empty string if any step fails. SelectedFile keeps the
    ''' rewritten .inf name.
    ''' </summary>
    Private Function GetDataType() As String
        Dim line_idx As Integer
        Dim value_text As String
        Dim path_pos As Integer

        Try
            ' This is the first dot of the whole path, so a dot in a folder name cuts the name
            ' there.
            path_pos = InStr(SelectedFile, ".")
            SelectedFile = Mid(SelectedFile, 1, path_pos) & "inf"
            Dim FileReader As System.IO.StreamReader
            FileReader = New System.IO.StreamReader(SelectedFile)

            Dim txt_line As String = FileReader.ReadLine
            Do While Not txt_line Is Nothing
                line_idx += 1
                txt_line = txt_line & vbCr & FileReader.ReadLine
                If line_idx > 255 Then
                    Exit Do
                End If
            Loop

            FileReader.Close()

            Dim file_line As String = txt_line.Replace(vbCr, "").Replace(vbLf, "")

            ' "INI-File" is 8 characters long, so +12 skips the label and four more characters
            ' before the three-character value.
            path_pos = InStr(file_line, "INI-File") + 12
            value_text = Trim(Mid(file_line, path_pos, 3))
        Catch excep As Exception
            value_text = ""
        End Try

        GetDataType = value_text

    End Function

    ''' <summary>
    ''' Fills tmp_discr_lims(1..4) with two lower/upper limit pairs read from the .inf file next to
    ''' SelectedFile. On any failure it uses the channel ranges of window idx instead.
    ''' </summary>
    Private Sub GetDiscrLimits(ByVal idx As Byte)
        Dim line_idx As Integer
        Dim value_text As String
        Dim path_pos As Integer

        Try
            path_pos = InStr(SelectedFile, ".")
            SelectedFile = Mid(SelectedFile, 1, path_pos) & "inf"
            Dim FileReader As System.IO.StreamReader
            FileReader = New System.IO.StreamReader(SelectedFile)

            Dim txt_line As String = FileReader.ReadLine
            Do While Not txt_line Is Nothing
                line_idx += 1
                txt_line = txt_line & vbCr & FileReader.ReadLine
                If line_idx > 255 Then Exit Do
            Loop

            FileReader.Close()

            Dim file_line As String = txt_line.Replace(vbCr, "").Replace(vbLf, "")
            ' "Lower Limit:" is 12 characters, so +13 skips one more character. Four characters
            ' are then parsed as a decimal number.
            path_pos = InStr(file_line, "Lower Limit:") + 13
            value_text = Trim(Mid(file_line, path_pos, 4))
            tmp_discr_lims(1) = Convert.ToInt32(value_text, 10)

            path_pos = InStr(file_line, "Upper Limit:") + 13
            Dim stop_pos As Integer = InStr(file_line, "Stop Condition")
            ' The upper value normally ends at the "Stop Condition" label. If that label lies more
            ' than 20 characters further on, only four characters are taken. If the label is
            ' absent, the length becomes negative, Mid throws, and the defaults are used.
            If stop_pos > path_pos + 20 Then stop_pos = path_pos + 4
            value_text = Trim(Mid(file_line, path_pos, stop_pos - path_pos))
            tmp_discr_lims(2) = Convert.ToInt32(value_text, 10)

            Dim savestring As String
            ' The text from the "Stop Condition" label onward is searched again, so the second
            ' "Lower Limit:" found there belongs to the second pair. The length given is larger
            ' than the rest of the string, and Mid clips it at the end.
            savestring = Mid(file_line, stop_pos, Len(txt_line) - stop_pos)

            path_pos = InStr(savestring, "Lower Limit:")
            ' The second pair is read only when a second "Lower Limit:" label exists.
            If path_pos > 0 Then
                value_text = Trim(Mid(savestring, path_pos + 13, 4))
                tmp_discr_lims(3) = Convert.ToInt32(value_text, 10)

                path_pos = InStr(savestring, "Upper Limit:") + 13
                stop_pos = InStr(savestring, "Multiplexer")
                value_text = Trim(Mid(savestring, path_pos, stop_pos - path_pos))
                tmp_discr_lims(4) = Convert.ToInt32(value_text, 10)
            End If
        Catch excep As Exception
            ' The defaults are the full channel range of window idx. A window with data_typ 2 also
            ' gets a second pair covering window idx + 2. These values overwrite any limits read
            ' before the failure.
            tmp_discr_lims(1) = 1
            tmp_discr_lims(2) = child_property(idx).max_chan

            If child_property(idx).data_typ = 2 Then
                tmp_discr_lims(3) = 1
                tmp_discr_lims(4) = child_property(idx + 2).max_chan
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads a calculation file. The first 32 lines go into Calc_Table(1..32), and every later line
    ''' is one channel count from index 1. The values open a new child window whose type and sum
    ''' come from the matching .hdr file, the same layout SaveCalcData writes for .acd files.
    ''' </summary>
    Private Sub LoadCalcData(ByVal FileName As String)
        Dim win_idx As Byte
        Dim data_typ As Byte
        Dim y_minval As Integer
        Dim str_type As String
        Dim line_content As String = ""
        Dim point_idx As Integer = 1
        Dim line_idx As Integer
        Dim y_maxval As Integer = 0
        Dim my_sum As Long = 0
        Dim new_data(4097) As Integer

        str_type = ""
        ' The header is read beside the file chosen in the list, which the data below come from.
        ' GetHeaderInfo rewrites SelectedFile to the .hdr name.
        SelectedFile = FileName
        GetHeaderInfo(data_typ, y_minval, my_sum)
        ' A data_typ of 0, left when the header gives no recognised type, is labelled PSD1.
        If data_typ < 3 Then str_type = " from PSD1"
        If data_typ > 2 Then str_type = " from PSD2"

        Try
            Dim FileReader As System.IO.StreamReader
            FileReader = New System.IO.StreamReader(FileName)

            Do While Not line_content Is Nothing
                If line_idx < 32 Then
                    line_content = FileReader.ReadLine
                    ' CByte accepts 0 to 255 and throws for anything else. Calc_Counter is added
                    ' to here but not reset in this method.
                    Calc_Table(line_idx + 1) = CByte(line_content)
                    If CByte(line_content) > 0 Then Calc_Counter += 1
                Else
                    ' new_data holds 0 to 4097. Data start at channel 1, and reading stops once
                    ' index 4096 is filled.
                    If point_idx > 4096 Then Exit Do
                    line_content = FileReader.ReadLine
                    ' At the end of the file ReadLine gives Nothing, which CInt turns into 0, and
                    ' the loop then ends.
                    new_data(point_idx) = CInt(line_content)
                    If new_data(point_idx) > y_maxval Then y_maxval = new_data(point_idx)
                    point_idx += 1
                End If
                line_idx += 1
            Loop

            FileReader.Close()

            ' The new window is set up without checking the returned index.
            win_idx = GetNewWinIdx()
            child_property(win_idx).min_chan = 1
            ' The read past the last line stored one more 0, which is not a channel.
            child_property(win_idx).max_chan = point_idx - 2
            child_property(win_idx).max_y = y_maxval
            child_property(win_idx).sum_cts = my_sum
            child_property(win_idx).min_y = y_minval
            child_property(win_idx).title = "Calculated Data: " & FileName & str_type

            ' min_chan, max_chan, the y values, the sum and the title are set before Child_Init,
            ' while data_typ, Dyn_Flg and Zoom_Idx are set after it. Keep this order unless
            ' Child_Init is checked.
            Child_Init(win_idx)
            child_property(win_idx).data_typ = data_typ
            child_property(win_idx).Dyn_Flg = False
            child_property(win_idx).Zoom_Idx = 17
            ' clr_data gets elements 0 to max_chan.
            ReDim child_property(win_idx).clr_data(child_property(win_idx).max_chan)

            ' Arrays are reference types, so the window's raw_data entry is the same array that
            ' was filled above.
            raw_data(win_idx) = new_data

        Catch excep As Exception
            MsgBox(excep.Message, MsgBoxStyle.Exclamation, " Load Calc-File")
            ' The flag makes the OK handler leave the form open.
            FILE_ERR_FLG = True
        End Try
    End Sub

    ''' <summary>
    ''' Writes the info text to name.inf, then one data file per frame named name_NNN plus the
    ''' extension. Each file holds a -1 line followed by the PSD1 channels and/or a -2 line followed
    ''' by the PSD2 channels, for whichever inputs are active; LoadFileData reads this layout.
    ''' </summary>
    Private Sub SaveMultiDaq()
        Dim idx As Byte
        Dim new_idx As Integer
        Dim tmp_path, file_ext As String
        Dim result As Integer
        Dim new_len As Integer

        ' With no name, multi-frame acquisition is switched off and the menu status is refreshed.
        If SelectedFile = "" Then
            MULTI_DAQ = False : MenueItems_DaqStatus()

            Exit Sub
        End If

        new_len = InStrRev(SelectedFile, ".")
        ' The extension is stripped: "run.pos" becomes "run". Without a dot the name is kept as it
        ' is.
        If new_len <> 0 Then SelectedFile = Mid(SelectedFile, 1, new_len - 1)

        tmp_path = SelectedPath & "\" & SelectedFile & ".inf"
        ' result stays 0 when no file exists. That differs from MsgBoxResult.No, so the write
        ' below goes ahead.
        If System.IO.File.Exists(tmp_path) Then
            result = MsgBox("File '" & SelectedFile & ".inf' already exists!" & vbNewLine _
                                    & "Overwrite?", MsgBoxStyle.YesNo)
        End If

        If result <> MsgBoxResult.No Then
            System.IO.File.WriteAllText(tmp_path, txt_Info.Text)

            Cursor = Cursors.WaitCursor

            ' The same DataType-to-extension rule as in SaveAcquData: 2 gives .pos, 1 gives .egy,
            ' and anything else gives .dat.
            If DataType = 2 Then
                file_ext = ".pos"
            ElseIf DataType = 1 Then
                file_ext = ".egy"
            Else
                file_ext = ".dat"
            End If
            ' The number of files is last_frame - first_frame + 1. With first_frame 1 and
            ' last_frame 3, idx runs 0 to 2 and the files are run_001 to run_003; the "0##" format
            ' pads to three digits, so 12 gives "012".
            For idx = 0 To last_frame - first_frame
                tmp_path = SelectedPath & "\" & SelectedFile & "_" & Format(idx + 1, "0##") & file_ext
                Dim FileWriter As System.IO.StreamWriter
                FileWriter = New System.IO.StreamWriter(tmp_path)

                If mux_psd1_active > 0 Then
                    ' Transfer_PSD1 is given raw_data(1) before each frame's PSD1 channels are
                    ' written from that array.
                    Transfer_PSD1(raw_data(1))
                    FileWriter.WriteLine(-1)

                    With child_property(1)
                        For new_idx = 1 To .max_chan
                            FileWriter.WriteLine(raw_data(1)(new_idx))
                        Next
                    End With
                End If

                If mux_psd2_active > 0 Then
                    Transfer_PSD2(raw_data(2))
                    FileWriter.WriteLine(-2)

                    With child_property(2)
                        For new_idx = 1 To .max_chan
                            FileWriter.WriteLine(raw_data(2)(new_idx))
                        Next
                    End With
                End If

                FileWriter.Close()
            Next

            ' MULTI_DAQ is reset and the cursor restored only when the user did not refuse the
            ' overwrite.
            MULTI_DAQ = False
            Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Loads pairs of frame parameters into multi_par(n, 0..1) and sets first_frame to 1 and
    ''' last_frame to the number of pairs. Files ending in "mtc" are read as comma-separated lines
    ''' with a header line, using columns 2 and 3. Any other file has three leading lines, of which
    ''' the second sets StopMode, followed by one "a,b" pair per line.
    ''' </summary>
    Private Sub LoadProtocol(ByVal FileName As String)
        Dim mode_str As String
        Dim idx As Integer
        Dim new_idx As Integer
        Dim line_res As Integer
        Dim line_content() As String
        Dim txt_line As String
        Dim tmp_array(255, 3) As Long
        first_frame = 1
        last_frame = 0
        ' These are the last three characters of the name, lower-cased.
        mode_str = LCase(Mid(FileName, FileName.Length - 2, 3))
        Try
            Dim FileReader As System.IO.StreamReader
            FileReader = System.IO.File.OpenText(FileName)

            If mode_str = "mtc" Then
                ' This skips the header line of the mtc file.
                line_content = Split(FileReader.ReadLine, ",")

                Do While FileReader.Peek <> -1
                    line_content = Split(FileReader.ReadLine, ",")
                    ' Only lines with exactly four fields and a numeric first field are counted.
                    ' Others are skipped without a message.
                    If line_content.Length = 4 And IsNumeric(line_content(0)) Then
                        For new_idx = 0 To 3
                            tmp_array(idx, new_idx) = CLng(line_content(new_idx))
                        Next
                        idx += 1
                    End If
                    ' tmp_array has rows 0 to 255. After the 256th valid row idx is 256, and
                    ' reading stops with a warning.
                    If idx > 255 Then
                        MsgBox("Protocol-File has more than 255 entries!" & vbNewLine _
                               & "File has been truncated." & vbNewLine _
                               , MsgBoxStyle.Information, " Warning Protocol")
                        Exit Do
                    End If
                Loop

                ReDim multi_par(idx - 1, 1)

                For new_idx = 0 To idx - 1
                    multi_par(new_idx, 0) = tmp_array(new_idx, 2)
                    multi_par(new_idx, 1) = tmp_array(new_idx, 3)
                Next

            Else
                ' ReDim without Preserve replaces the array with a new one of two columns.
                ReDim tmp_array(255, 1)

                txt_line = FileReader.ReadLine
                Do While Not txt_line Is Nothing
                    ' idx counts every line, including the three leading lines. Data row idx - 3
                    ' reaches 255 at idx 258, so the 259th line stops the reading.
                    If idx > 258 Then
                        MsgBox("Protocol-File has more than 255 entries!" & vbNewLine _
                               & "File has been truncated." & vbNewLine _
                               , MsgBoxStyle.Information, " Warning Protocol")
                        Exit Do
                    End If

                    If idx < 3 Then
                        If idx = 1 Then
                            ' The positions are combined with a bitwise Or. In a line with only
                            ' one kind of separator, the other two give 0, so "Stop,2" yields 5,
                            ' and the character after it, "2", becomes StopMode.
                            line_res = InStr(txt_line, ",") Or InStr(txt_line, ";") Or InStr(txt_line, ":")
                            If line_res = Nothing Then
                                ' With no separator, the last character of the line is taken as
                                ' the StopMode digit.
                                StopMode = CByte(Mid(txt_line, txt_line.Length, 1))
                            Else
                                StopMode = CByte(Mid(txt_line, line_res + 1, 1))
                            End If
                        End If

                    Else
                        line_res = InStr(txt_line, ",") Or InStr(txt_line, ";") Or InStr(txt_line, ":")
                        ' The pair is split at the separator: "10,250" gives position 3, so Left
                        ' takes "10" and Right takes the last three characters, "250".
                        tmp_array(idx - 3, 0) = CLng(Strings.Left(txt_line, line_res - 1))
                        ' A zero value returns at once. multi_par is then not rebuilt and
                        ' last_frame keeps the 0 set at the top.
                        If tmp_array(idx - 3, 0) = Nothing Then Exit Sub
                        tmp_array(idx - 3, 1) = CLng(Strings.Right(txt_line, txt_line.Length - line_res))
                        If tmp_array(idx - 3, 1) = Nothing Then Exit Sub
                    End If
                    txt_line = FileReader.ReadLine
                    idx += 1
                Loop
                ' Data rows are numbered 0 to idx - 4. Three leading lines plus five pairs give
                ' idx 8 and rows 0 to 4.
                ReDim multi_par(idx - 4, 1)

                For new_idx = 0 To idx - 4
                    multi_par(new_idx, 0) = tmp_array(new_idx, 0)
                    multi_par(new_idx, 1) = tmp_array(new_idx, 1)
                Next
            End If
            ' After a For loop the counter is one past its upper bound, so new_idx equals the
            ' number of rows stored. With first_frame 1, SaveMultiDaq then writes exactly that
            ' many frame files.
            last_frame = new_idx
            FileReader.Close()
        Catch excep As Exception
            MsgBox(excep.Message, MsgBoxStyle.Exclamation, " Load File")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the info text and comments to name.hdr, then the data file. The .acd form holds the
    ''' 32 Calc_Table entries followed by raw_data(0) over the active window's channel range, which
    ''' is the layout LoadCalcData reads back.
    ''' </summary>
    Private Sub SaveCalcData()
        Dim win_idx As Byte
        Dim calc_file As String
        Dim result As Integer
        Dim point_idx, new_len As Integer
        Dim first_chan, last_chan As Integer

        ' The active child window's Tag holds its index into child_property.
        win_idx = MdiMain.ActiveMdiChild.Tag
        With child_property(win_idx)
            first_chan = .min_chan
            last_chan = .max_chan
        End With

        new_len = InStrRev(SelectedFile, ".")
        If new_len <> 0 Then SelectedFile = Mid(SelectedFile, 1, new_len - 1)

        calc_file = SelectedPath & "\" & SelectedFile & ".hdr"

        If System.IO.File.Exists(calc_file) Then
            result = MsgBox("File '" & SelectedFile & ".hdr' already exists!" & vbNewLine _
                                    & "Overwrite?", MsgBoxStyle.YesNo)
        End If

        If result <> MsgBoxResult.No Then
            System.IO.File.WriteAllText(calc_file, txt_Info.Text & vbNewLine & txt_Comment.Text)

            ' The form is disposed before the data file is written. The rest of this method uses
            ' only fields and shared data, not controls.
            Dispose()

            ' Bit 128 of fsel_mode selects the .bcd form instead of .acd.
            If (fsel_mode And 128) = 128 Then
                calc_file = SelectedPath & "\" & SelectedFile & ".bcd"
                If System.IO.File.Exists(calc_file) Then
                    result = MsgBox("File '" & SelectedFile & ".bcd' already exists!" & vbNewLine _
                                            & "Overwrite?", MsgBoxStyle.YesNo)
                End If

                If result <> MsgBoxResult.No Then
                    Dim fs As New System.IO.FileStream(calc_file, IO.FileMode.CreateNew, IO.FileAccess.Write)
                    For point_idx = 1 To 32
                    Next

                    For point_idx = first_chan To last_chan

                    Next
                End If
            Else
                calc_file = SelectedPath & "\" & SelectedFile & ".acd"
                If System.IO.File.Exists(calc_file) Then
                    result = MsgBox("File '" & SelectedFile & ".acd' already exists!" & vbNewLine _
                                            & "Overwrite?", MsgBoxStyle.YesNo)
                End If

                ' If the .acd file does not exist, result keeps the answer given for the .hdr
                ' file. That answer was not No, so writing goes ahead.
                If result <> MsgBoxResult.No Then
                    Dim FileWriter As System.IO.StreamWriter
                    FileWriter = New System.IO.StreamWriter(calc_file)

                    For point_idx = 1 To 32
                        FileWriter.WriteLine(CInt(Calc_Table(point_idx)))
                    Next

                    ' Channel first_chan of raw_data(0) becomes the first data line. LoadCalcData
                    ' loads it back as channel 1.
                    For point_idx = first_chan To last_chan
                        FileWriter.WriteLine(raw_data(0)(point_idx))
                    Next

                    FileWriter.Close()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the info text and comments to name.inf, then the acquired spectra to name plus an
    ''' extension chosen by DataType. The data file holds a -1 line and the PSD1 channels and/or a
    ''' -2 line and the PSD2 channels, for whichever inputs are active.
    ''' </summary>
    Private Sub SaveAcquData()
        Dim win_idx As Byte
        Dim data_idx As Integer
        Dim data_ext As String
        Dim file_pad, line_data As String
        Dim result As Integer
        Dim new_len As Integer

        win_idx = MdiMain.ActiveMdiChild.Tag
        With child_property(win_idx)
        End With

        new_len = InStrRev(SelectedFile, ".")
        If new_len <> 0 Then SelectedFile = Mid(SelectedFile, 1, new_len - 1)

        file_pad = SelectedPath & "\" & SelectedFile & ".inf"
        If System.IO.File.Exists(file_pad) Then
            result = MsgBox("File '" & SelectedFile & ".inf' already exists!" & vbNewLine _
                                    & "Overwrite?", MsgBoxStyle.YesNo)
        End If

        If result <> MsgBoxResult.No Then
            ' The comments follow the generated info text after one line break, in the same file.
            System.IO.File.WriteAllText(file_pad, txt_Info.Text & vbNewLine & txt_Comment.Text)

            ' The form is disposed here. The code below uses only shared data and fields.
            Dispose()
            If DataType = 2 Then
                data_ext = ".pos"
            ElseIf DataType = 1 Then
                data_ext = ".egy"
            Else
                data_ext = ".dat"
            End If

            file_pad = SelectedPath & "\" & SelectedFile & data_ext

            ' When the data file does not exist, result still holds the .inf answer, which was not
            ' No.
            If System.IO.File.Exists(file_pad) Then
                result = MsgBox("File '" & SelectedFile & data_ext & "' already exists!" & vbNewLine _
                                        & "Overwrite?", MsgBoxStyle.YesNo)
            End If

            If result <> MsgBoxResult.No Then
                Dim FileWriter As System.IO.StreamWriter
                ' Append is False, so an existing file is overwritten, in ASCII encoding.
                FileWriter = New System.IO.StreamWriter(file_pad, False, System.Text.Encoding.ASCII)

                If mux_psd1_active > 0 Then
                    FileWriter.WriteLine("-1")
                    For data_idx = 1 To child_property(1).max_chan
                        line_data = raw_data(1)(data_idx)
                        FileWriter.WriteLine(line_data)
                    Next data_idx
                End If

                If mux_psd2_active > 0 Then
                    FileWriter.WriteLine("-2")
                    For data_idx = 1 To child_property(2).max_chan
                        line_data = raw_data(2)(data_idx)
                        FileWriter.WriteLine(line_data)
                    Next data_idx
                End If

                FileWriter.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads a DAQ text file. The first line decides the layout: -1 starts a PSD1 block, which may
    ''' be followed by a -2 PSD2 block; -2 starts a PSD2-only file; anything else is one block whose
    ''' type and source the user picks. In mode 7 a block fills the ref_data globals instead of
    ''' opening a child window.
    ''' </summary>
    Private Sub LoadFileData(ByVal FileName As String)
        Dim data_typ, win_idx As Byte
        Dim point_idx As Integer
        Dim line_idx As Integer
        Dim y_max_val As Integer = 0
        Dim my_sum As Long = 0
        Dim line_content As String
        ' Elements 0 to 8192. Values are stored from index 1.
        Dim tmp_data(8192) As Integer
        Dim tmp_data2(8192) As Integer

        Try
            Dim FileReader As System.IO.StreamReader
            FileReader = New System.IO.StreamReader(FileName)

            line_content = FileReader.ReadLine
            If CInt(line_content) = -1 Then
                ' This is the third-last character of the name, the first extension letter for a
                ' three-character extension: "run.p01" gives "p" and data_typ 2, and "run.e01"
                ' gives "e" and data_typ 1.
                If UCase(Mid(FileName, FileName.Length - 2, 1)) = "P" Then
                    data_typ = 2
                ElseIf UCase(Mid(FileName, FileName.Length - 2, 1)) = "E" Then
                    data_typ = 1
                Else
                    ' For any other letter the user picks the type in ExtDataDef, with PSD1 preset
                    ' as the source and the source group locked.
                    MsgBox("Unknown Data Type!" & vbNewLine _
                                     & "Define 'Data-Typ' and 'Data-Source'" & vbNewLine _
                                     & "in the next dialog box to proceed!", MsgBoxStyle.Information, " Unknown File Format")
                    ExtDataDef.RB_Src_PSD1.Checked = True
                    ExtDataDef.GroupBox2.Enabled = False
                    ExtDataDef.ShowDialog()
                    If ExtDataDef.RB_Typ_EGY.Checked Then
                        data_typ = 1
                    End If
                    If ExtDataDef.RB_Typ_POS.Checked Then
                        data_typ = 2
                    End If

                End If
                ' point_idx is raised before each read. A -2 line ends the block. At the end of
                ' the file ReadLine gives Nothing, which CInt turns into a 0 stored one past the
                ' last value. In both cases the decrement after the loop leaves point_idx equal to
                ' the number of values.
                Do While Not line_content Is Nothing
                    point_idx += 1
                    If point_idx > 8192 Then
                        Exit Do
                    End If
                    line_content = FileReader.ReadLine
                    If CInt(line_content) = -2 Then
                        Exit Do
                    Else
                        tmp_data(point_idx) = CInt(line_content)

                        If tmp_data(point_idx) > y_max_val Then y_max_val = tmp_data(point_idx)
                        my_sum += tmp_data(point_idx)
                    End If
                Loop

                point_idx -= 1
                ' Trimming to point_idx drops the extra slot, leaving elements 0 to n with values
                ' at 1 to n.
                ReDim Preserve tmp_data(point_idx)
                If fsel_mode = 7 Then
                    ReDim ref_data(point_idx)
                    dat_name = FileName
                    ref_data = tmp_data
                    RefData_xmax = point_idx
                    RefData_ymax = y_max_val
                    RefData_sum = my_sum
                Else
                    win_idx = GetNewWinIdx()
                    ' An index of 0 means no window was obtained, and the block is dropped.
                    If win_idx > 0 Then
                        raw_data(win_idx) = tmp_data

                        child_property(win_idx).min_chan = 1
                        child_property(win_idx).max_chan = point_idx
                        child_property(win_idx).max_y = y_max_val
                        child_property(win_idx).sum_cts = my_sum
                        child_property(win_idx).title = "Loaded DAQ-Data from PSD1: " & FileName

                        Child_Init(win_idx)
                        child_property(win_idx).data_typ = data_typ
                        child_property(win_idx).Dyn_Flg = False
                        child_property(win_idx).Zoom_Idx = 17
                        ReDim child_property(win_idx).clr_data(point_idx)
                    End If
                End If
                '--- PSD2
                If CInt(line_content) <> -2 Then line_content = FileReader.ReadLine
                If CInt(line_content) = -2 Then

                    ' A type taken from the name gives PSD2 the same codes as PSD1 (2 or 1). The
                    ' dialog below gives 2 or 4.
                    If UCase(Mid(FileName, FileName.Length - 2, 1)) = "P" Then
                        data_typ = 2
                    ElseIf UCase(Mid(FileName, FileName.Length - 2, 1)) = "E" Then
                        data_typ = 1
                    Else
                        MsgBox("Unknown Data Type!" & vbNewLine _
                                         & "Define 'Data-Typ' and 'Data-Source'" & vbNewLine _
                                         & "in the next dialog box to proceed!", MsgBoxStyle.Information, " Unknown File Format")
                        ExtDataDef.RB_Src_PSD2.Checked = True
                        ExtDataDef.GroupBox2.Enabled = False
                        ExtDataDef.ShowDialog()
                        If ExtDataDef.RB_Typ_EGY.Checked Then
                            data_typ = 2
                        End If
                        If ExtDataDef.RB_Typ_POS.Checked Then
                            data_typ = 4
                        End If
                    End If
                    y_max_val = 0 : my_sum = 0
                    ' In reference mode win_idx is still its initial 0, so the PSD2 block is
                    ' skipped there. It is also skipped when no PSD1 window was obtained.
                    If win_idx <> 0 Then
                        Do While Not line_content Is Nothing
                            line_idx += 1
                            ' At most point_idx values are read, the same count as the PSD1 block.
                            ' A shorter block ends at the end of the file, and the decrement below
                            ' again leaves line_idx equal to the number of values stored.
                            If line_idx > point_idx Then Exit Do
                            line_content = FileReader.ReadLine
                            tmp_data2(line_idx) = CInt(line_content)
                            If tmp_data2(line_idx) > y_max_val Then y_max_val = tmp_data2(line_idx)
                            my_sum += tmp_data2(line_idx)
                        Loop

                        FileReader.Close()
                        line_idx -= 1

                        ReDim Preserve tmp_data2(line_idx)
                        If fsel_mode = 7 Then
                            ReDim ref_data(line_idx)
                            dat_name = FileName
                            ref_data = tmp_data2
                            RefData_xmax = line_idx
                            RefData_ymax = y_max_val
                            RefData_sum = my_sum
                        Else
                            win_idx = GetNewWinIdx()
                            If win_idx > 0 Then
                                raw_data(win_idx) = tmp_data2

                                child_property(win_idx).min_chan = 1
                                child_property(win_idx).max_chan = line_idx
                                child_property(win_idx).max_y = y_max_val
                                child_property(win_idx).sum_cts = my_sum
                                child_property(win_idx).title = "Loaded DAQ-Data from PSD2: " & FileName
                                Child_Init(win_idx)
                                child_property(win_idx).data_typ = data_typ
                                child_property(win_idx).Dyn_Flg = False
                                child_property(win_idx).Zoom_Idx = 17
                                ReDim child_property(win_idx).clr_data(line_idx)
                            End If
                        End If
                    End If
                End If
                FileReader.Close()

            ElseIf CInt(line_content) = -2 Then 'PSD2-DATA
                If UCase(Mid(FileName, FileName.Length - 2, 1)) = "P" Then
                    data_typ = 2
                ElseIf UCase(Mid(FileName, FileName.Length - 2, 1)) = "E" Then
                    data_typ = 1
                Else
                    MsgBox("Unknown Data Type!" & vbNewLine _
                                     & "Define 'Data-Typ' and 'Data-Source'" & vbNewLine _
                                     & "in the next dialog box to proceed!", MsgBoxStyle.Information, " Unknown File Format")
                    ExtDataDef.RB_Src_PSD2.Checked = True
                    ExtDataDef.GroupBox2.Enabled = False
                    ExtDataDef.ShowDialog()
                    If ExtDataDef.RB_Typ_EGY.Checked Then
                        data_typ = 2
                    End If
                    If ExtDataDef.RB_Typ_POS.Checked Then
                        data_typ = 4
                    End If
                End If
                y_max_val = 0 : my_sum = 0
                Do While Not line_content Is Nothing
                    line_idx += 1
                    If line_idx > 8192 Then Exit Do
                    line_content = FileReader.ReadLine
                    tmp_data2(line_idx) = CInt(line_content)
                    If tmp_data2(line_idx) > y_max_val Then y_max_val = tmp_data2(line_idx)
                    my_sum += CLng(tmp_data2(line_idx))
                Loop

                FileReader.Close()
                line_idx -= 1
                ReDim Preserve tmp_data2(line_idx)
                If fsel_mode = 7 Then
                    ReDim ref_data(line_idx)
                    dat_name = FileName
                    ref_data = tmp_data2
                    RefData_xmax = line_idx
                    RefData_ymax = y_max_val
                    RefData_sum = my_sum
                Else
                    win_idx = GetNewWinIdx()
                    If win_idx > 0 Then
                        raw_data(win_idx) = tmp_data2

                        child_property(win_idx).min_chan = 1
                        child_property(win_idx).max_chan = line_idx
                        child_property(win_idx).max_y = y_max_val
                        child_property(win_idx).sum_cts = my_sum
                        child_property(win_idx).title = "Loaded DAQ-Data from PSD1: " & FileName
                        Child_Init(win_idx)
                        child_property(win_idx).data_typ = data_typ
                        child_property(win_idx).Dyn_Flg = False
                        child_property(win_idx).Zoom_Idx = 17
                        ReDim child_property(win_idx).clr_data(line_idx)
                    End If
                End If


            Else
                ' The first line, already read for the marker test, is not stored, so channel 1
                ' holds the second line. Source and type both come from the ExtDataDef dialog.
                MsgBox("Unknown Data Type!" & vbNewLine _
                                 & "Define 'Data-Typ' and 'Data-Source'" & vbNewLine _
                                 & "in the next dialog box to proceed!", MsgBoxStyle.Information, " Unknown File Format")
                ' For PSD1, EGY gives 1 and POS gives 2. For PSD2, EGY gives 2 and POS gives 4.
                ' These are the same codes GetHeaderInfo gives.
                ExtDataDef.ShowDialog()
                If ExtDataDef.RB_Src_PSD1.Checked Then
                    If ExtDataDef.RB_Typ_EGY.Checked Then
                        data_typ = 1
                    End If
                    If ExtDataDef.RB_Typ_POS.Checked Then
                        data_typ = 2
                    End If

                ElseIf ExtDataDef.RB_Src_PSD2.Checked Then
                    If ExtDataDef.RB_Typ_EGY.Checked Then
                        data_typ = 2
                    End If
                    If ExtDataDef.RB_Typ_POS.Checked Then
                        data_typ = 4
                    End If
                End If
                Do While Not line_content Is Nothing
                    point_idx += 1
                    If point_idx > 8192 Then
                        Exit Do
                    End If
                    line_content = FileReader.ReadLine
                    tmp_data(point_idx) = CInt(line_content)
                    If tmp_data(point_idx) > y_max_val Then y_max_val = tmp_data(point_idx)
                    my_sum += tmp_data(point_idx)
                Loop

                FileReader.Close()
                point_idx -= 1
                ReDim Preserve tmp_data(point_idx)
                If y_max_val > 2 ^ 31 Then MdiMain.TSMI_Tools.Enabled = False

                If fsel_mode = 7 Then
                    ReDim ref_data(point_idx)
                    dat_name = FileName
                    ref_data = tmp_data
                    RefData_xmax = point_idx
                    RefData_ymax = y_max_val
                    RefData_sum = my_sum
                Else
                    win_idx = GetNewWinIdx()
                    If win_idx > 0 Then
                        child_property(win_idx).min_chan = 1
                        child_property(win_idx).max_chan = point_idx
                        child_property(win_idx).max_y = y_max_val
                        child_property(win_idx).sum_cts = my_sum
                        child_property(win_idx).title = "Loaded DAQ-Data from PSD1: " & FileName
                        Child_Init(win_idx)
                        child_property(win_idx).data_typ = data_typ
                        child_property(win_idx).Dyn_Flg = False
                        child_property(win_idx).Zoom_Idx = 17
                        ReDim child_property(win_idx).clr_data(point_idx)
                        raw_data(win_idx) = tmp_data
                    End If
                End If
            End If
        Catch excep As Exception
            MsgBox(excep.Message, MsgBoxStyle.Exclamation, " Load DAQ-File")
            FILE_ERR_FLG = True
        End Try
    End Sub

    ''' <summary>
    ''' Switching a preview option redraws the preview for the current selection and gives the focus
    ''' back to the list, so arrow keys keep moving through the files.
    ''' </summary>
    Private Sub RB_Text_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_Text.CheckedChanged
        If RB_Text.Checked = True Then
            pic_graph.Visible = False
            txt_Info.Visible = True
            Preview_Inf()
            FileListBox.Focus()
        End If
    End Sub

    Private Sub RB_Data_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_Data.CheckedChanged
        If RB_Data.Checked = True Then
            pic_graph.Visible = False
            txt_Info.Visible = True
            Preview_Val()
            FileListBox.Focus()
        End If
    End Sub

    Private Sub RB_Graph_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_Graph.CheckedChanged
        If RB_Graph.Checked = True Then
            txt_Info.Visible = False
            pic_graph.Visible = True
            Preview_Plt()
            FileListBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Lists every file in SelectedPath, without the extension filter that ExplorerOpen applies.
    ''' </summary>
    Private Sub DirListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FileListBox.DataSource = My.Computer.FileSystem.GetFiles(SelectedPath)
    End Sub

    ''' <summary>
    ''' Same body as FileListBox_SelectedIndexChanged1. Previews only in the open modes.
    ''' </summary>
    Private Sub FileListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Select Case fsel_mode
            Case 1, 3, 5, 7
            Case Else
                Exit Sub
        End Select

        If RB_Text.Checked = True Then Preview_Inf()
        If RB_Data.Checked = True Then Preview_Val()
        If RB_Graph.Checked = True Then Preview_Plt()
    End Sub

    ''' <summary>
    ''' Sets up the form for the mode in fsel_mode. The save modes hide the file list and the
    ''' preview, stack the info and comment boxes, and size the form around them. The open modes
    ''' show the open dialog at once and close the form if it is cancelled.
    ''' </summary>
    Private Sub File_Select_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim IniFile As String = ini_path & "Solrerex.ini"
        ' The snapshot taken here is restored into DataType after a save of acquired or
        ' multi-frame data.
        save_dat_typ = DataType
        Select Case fsel_mode
            Case 2  '3-4, 1-5, 2-5
                txt_Comment.Visible = True
                lbl_Files.Visible = False
                GBox_Prev.Visible = False
                FileListBox.Visible = False
                pic_graph.Visible = False
                txt_Comment.ReadOnly = False
                txt_Info.ReadOnly = True
                txt_Info.Top = 6
                txt_Info.Height = 200
                txt_Comment.Top = txt_Info.Top + txt_Info.Height + 6
                txt_Comment.Height = 200
                Button_Ok.Top = txt_Comment.Top + txt_Comment.Height + 6
                Button_Explorer.Top = Button_Ok.Top
                Button_ESC.Top = Button_Ok.Top
                ' The extra 46 pixels leave room for the title bar and borders below the buttons.
                Me.Height = Button_Ok.Top + Button_Ok.Height + 46
                Button_Explorer.Enabled = False
                SelectedPath = Get_file_path(IniFile, 1, INI_SECT1, DAQ_SAVE)
                FilePattern = "Solrerex|*.e??;*.p??|Position|*.p??|Energy|*.e??"
                CaptionTitle = " Save Acquired Data"
                Me.Text = CaptionTitle
                ' The info text built here is written unchanged into the .inf file by
                ' SaveAcquData.
                txt_Info.Text = File_Info()
                txt_Comment.Text = "User Comments:" & vbNewLine

                ' This marker stays in SelectedFile until ExplorerSave accepts a name, and the OK
                ' handler compares against it.
                SelectedFile = DAQ_SAVE

            Case 6  '5-6
                txt_Comment.Visible = True
                lbl_Files.Visible = False
                GBox_Prev.Visible = False
                FileListBox.Visible = False
                pic_graph.Visible = False
                txt_Comment.ReadOnly = False
                txt_Info.ReadOnly = True
                txt_Info.Top = 6
                txt_Info.Height = 200
                txt_Comment.Top = txt_Info.Top + txt_Info.Height + 6
                txt_Comment.Height = 100
                Button_Ok.Top = txt_Comment.Top + txt_Comment.Height + 6
                Button_Explorer.Top = Button_Ok.Top
                Button_ESC.Top = Button_Ok.Top
                Me.Height = Button_Ok.Top + Button_Ok.Height + 46
                Button_Explorer.Enabled = False

                SelectedPath = Get_file_path(IniFile, 1, INI_SECT1, CALC_SAVE)
                FilePattern = "Calculation|*.acd;*.bcd;*.pcd;*.ecd"
                CaptionTitle = " Save Calculated Data"
                Me.Text = CaptionTitle
                txt_Info.Text = File_Comment()
                txt_Comment.Text = "User Comments" & vbNewLine

                SelectedFile = CALC_SAVE

            ' This mode sets neither FilePattern nor CaptionTitle, so ExplorerSave uses whatever
            ' these fields hold.
            Case 4  '3-4
                lbl_Files.Visible = False
                GBox_Prev.Visible = False
                FileListBox.Visible = False
                pic_graph.Visible = False
                txt_Comment.Visible = True
                txt_Info.ReadOnly = True
                txt_Comment.ReadOnly = False
                txt_Info.Top = 6
                txt_Info.Height = 300
                txt_Comment.Top = txt_Info.Top + txt_Info.Height + 6
                txt_Comment.Height = 100
                Button_Ok.Top = txt_Comment.Top + txt_Comment.Height + 6
                Button_Explorer.Top = Button_Ok.Top
                Button_ESC.Top = Button_Ok.Top
                Me.Height = Button_Ok.Top + Button_Ok.Height + 46
                Button_Explorer.Enabled = False

                SelectedPath = Get_file_path(IniFile, 1, INI_SECT1, DAQ_SAVE)
                Me.Text = " Save Multiple Data"
                txt_Info.Text = Multi_Info()
                txt_Comment.Text = "User Comments" & vbNewLine

                SelectedFile = MMP_SAVE

            Case 1  '1-x Öffnen von Daq-Dateien
                SelectedPath = Get_file_path(IniFile, 1, INI_SECT1, DAQ_OPEN)
                CaptionTitle = " Open DAQ File"
                FilePattern = "Solrerex|*.e??;*.p??|Position|*.p??|Energy|*.e??|All Files (*.*)|*.*"
                ExplorerOpen()
                If SelectedFile <> String.Empty Then
                    ' Checking RB_Text runs Preview_Inf through its CheckedChanged handler, if it
                    ' was not already checked.
                    RB_Text.Checked = True
                    GBox_Prev.Visible = True
                    txt_Comment.Visible = False
                Else
                    Me.Close()
                End If

            Case 5  '5-x, öffnen von Calc-Dateien
                SelectedPath = Get_file_path(IniFile, 1, INI_SECT1, CALC_OPEN)
                CaptionTitle = " Open Calculation File"
                FilePattern = "Calculation|*.acd;*.bcd|All Files (*.*)|*.*"
                ExplorerOpen()
                If SelectedFile <> String.Empty Then
                    RB_Text.Checked = True
                    GBox_Prev.Visible = True
                    txt_Comment.Visible = False
                Else
                    Me.Close()
                End If

            Case 7  '2-7, Referenzdatei laden
                SelectedPath = Get_file_path(IniFile, 1, INI_SECT1, "ADD_Open")
                CaptionTitle = " Open Reference File"
                FilePattern = "Solrerex|*.e??;*.p??|Position|*.p??|Energy|*.e??|Calculation|*.acd;*.bcd|Ext. Data (*.asc;*.dat)|*.asc;*.dat;*.d0?;*.d1?;*.d2?;*.d3?|All Files (*.*)|*.*"
                ExplorerOpen()
                If SelectedFile <> String.Empty Then
                    RB_Text.Checked = True
                    GBox_Prev.Visible = True
                    txt_Comment.Visible = False
                Else
                    Me.Close()
                End If

            Case 3  '3-x, Öffnen von mmp-Dateien
                SelectedPath = Get_file_path(IniFile, 1, INI_SECT1, MMP_OPEN)
                FilePattern = "Protocol-File|*.mmp|MTC-File|*.mtc|Text-File|*.txt|CSV-File|*.csv|All Files (*.*)|*.*"
                CaptionTitle = " Load Protocol"
                Button_Explorer.Enabled = False
                txt_Info.Text = Nothing
                ExplorerOpen()
                If SelectedFile <> String.Empty Then
                    RB_Text.Checked = True
                    ' Protocols can only be previewed as text.
                    RB_Data.Enabled = False
                    RB_Graph.Enabled = False
                    GBox_Prev.Visible = True
                    txt_Comment.Visible = False
                Else
                    Me.Close()
                End If

        End Select

        Select Case fsel_mode
            Case 1, 3, 5, 7
                ' A cancelled open dialog leaves SelectedFile empty; Dispose follows the Close
                ' above, posted, since ShowDialog still uses the form after Load.
                If SelectedFile = String.Empty Then BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Case Else
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Updates the preview whenever the list selection changes, in the open modes only.
    ''' </summary>
    Private Sub FileListBox_SelectedIndexChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles FileListBox.SelectedIndexChanged
        Select Case fsel_mode
            Case 1, 3, 5, 7
            Case Else
                Exit Sub
        End Select
        If RB_Text.Checked = True Then Preview_Inf()
        If RB_Data.Checked = True Then Preview_Val()
        If RB_Graph.Checked = True Then Preview_Plt()
    End Sub

    ''' <summary>
    ''' Cancel sets the dialog result before the form is disposed, so a ShowDialog caller sees
    ''' Cancel.
    ''' </summary>
    Private Sub Button_ESC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ESC.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Dispose()
    End Sub

    ''' <summary>
    ''' In the open modes the dialog is shown again and the preview refreshed for the new selection.
    ''' It does nothing while SelectedFile is empty.
    ''' </summary>
    Private Sub Button_Explore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Explorer.Click
        If SelectedFile = "" Then Exit Sub
        Select Case fsel_mode
            Case 2  '3-4, 1-5, 2-8
                ExplorerSave()
            Case 4  '3-4
                ExplorerSave()
            Case 6  '5-6
                ExplorerSave()

            Case 1  '1-x Öffnen von Daq-Dateien
                ExplorerOpen()
                If RB_Text.Checked = True Then Preview_Inf()
                If RB_Data.Checked = True Then Preview_Val()
                If RB_Graph.Checked = True Then Preview_Plt()

            Case 5  '5-x, öffnen von Calc-Dateien
                ExplorerOpen()
                If RB_Text.Checked = True Then Preview_Inf()
                If RB_Data.Checked = True Then Preview_Val()
                If RB_Graph.Checked = True Then Preview_Plt()

            Case 7  '2-7, Referenzdatei laden
                ExplorerOpen()
                If RB_Text.Checked = True Then Preview_Inf()
                If RB_Data.Checked = True Then Preview_Val()
                If RB_Graph.Checked = True Then Preview_Plt()

            Case Else
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' The load modes take the file from the list selection, not from SelectedFile, so a file the
    ''' user clicked in the list is the one loaded. The save modes run the save dialog and write
    ''' only when it was accepted. Each successful branch stores SelectedPath in Solrerex.ini
    ''' through WritePrivateProfileString.
    ''' </summary>
    Private Sub Button_Test_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                                        Handles Button_Ok.Click
        Dim stop_string As String
        Dim FilePath As String

        If SelectedFile <> String.Empty Then
            Select Case fsel_mode
                Case 1  '--- Laden von Daq-Dateien
                    FilePath = FileListBox.SelectedItem.ToString
                    LoadFileData(FilePath)
                    WritePrivateProfileString(INI_SECT1, DAQ_OPEN, SelectedPath, ini_path & "Solrerex.ini")

                Case 5  '--- Laden von Calc-Dateien
                    Dim CalcPath As String = FileListBox.SelectedItem.ToString
                    LoadCalcData(CalcPath)
                    WritePrivateProfileString(INI_SECT1, CALC_OPEN, SelectedPath, ini_path & "Solrerex.ini")

                Case 7  '--- Laden einer Referenzdatei
                    Dim RefPath As String = FileListBox.SelectedItem.ToString
                    LoadFileData(RefPath)
                    WritePrivateProfileString(INI_SECT1, ADD_OPEN, SelectedPath, ini_path & "Solrerex.ini")

                Case 3  'Laden eines gespeicherten Protokolls
                    Dim protoPath As String = FileListBox.SelectedItem.ToString
                    LoadProtocol(protoPath)
                    WritePrivateProfileString(INI_SECT1, MMP_OPEN, SelectedPath, ini_path & "Solrerex.ini")
                    ' After ExplorerOpen, SelectedFile holds the full path of the protocol chosen
                    ' in the dialog.
                    DAQ_Settings.txt_MultiFile.Text = SelectedFile

                Case 2  'Speichern von gemessenen Daten
                    ExplorerSave()
                    ' Still equal to the marker means the save dialog was cancelled, so nothing is
                    ' written.
                    If SelectedFile <> DAQ_SAVE Then
                        SaveAcquData()
                        WritePrivateProfileString(INI_SECT1, DAQ_SAVE, SelectedPath, ini_path & "Solrerex.ini")

                        DataType = save_dat_typ
                        daq_saved = True
                        ' A VB Boolean True converts to -1, so this is DataType * 2 + 1, followed
                        ' by StopMode, both as hexadecimal. DataType 2 and StopMode 3 give "5" and
                        ' "3", so "53".
                        stop_string = Hex(DataType * 2 - daq_saved) & Hex(StopMode)
                        USB_Ctrl_Trans("4004A35C01FE01", stop_string)
                    End If

                Case 6  '--- Speichern von berechneten Daten
                    ExplorerSave()
                    If SelectedFile <> CALC_SAVE Then
                        SaveCalcData()
                        WritePrivateProfileString(INI_SECT1, CALC_SAVE, SelectedPath, ini_path & "Solrerex.ini")
                    End If

                Case 4  'Speichern von Multidaq-Spektren
                    ExplorerSave()
                    If SelectedFile <> MMP_SAVE Then
                        SaveMultiDaq()
                        WritePrivateProfileString(INI_SECT1, MMP_SAVE, SelectedPath, ini_path & "Solrerex.ini")

                        DataType = save_dat_typ
                        daq_saved = True
                        stop_string = Hex(DataType * 2 - daq_saved) & Hex(StopMode)
                        USB_Ctrl_Trans("4004A35C01FE01", stop_string)
                    End If

            End Select
        End If

        ' After a load error the flag is cleared and the form stays open for another choice.
        If FILE_ERR_FLG = True Then
            FILE_ERR_FLG = False

            Exit Sub
        End If
        ' In the save modes the save routine may already have disposed the form. The result ends
        ' the modal loop, which a Dispose alone does not end under Mono.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Dispose()
    End Sub
End Class
