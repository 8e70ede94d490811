' Edits a file of fixed 48-byte records, each holding a label and eight integer values, through a
' combo box with one item per record plus eight spin boxes, each with a matching progress bar. On
' load the form asks for a file, OpenArchive parses it into _entries and fills the combo box, and
' selecting an item copies that record into the controls. Edits flow the other way: the text box
' and each spin box write into the selected entry, and the restore buttons push spin boxes to
' their Maximum through that same path. Saving patches every record into the in-memory buffer and
' writes the whole buffer back to the opened path.
Partial Public NotInheritable Class ArchiveEditorForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the whole file's bytes as read; parsing reads from it, and SaveArchive patches records
    ''' into it before writing all of it back to _filePath.
    ''' </summary>
    Private _archive As ItemRepository
    ''' <summary>
    ''' Set only at the end of OpenArchive, after every record has been parsed; the save and restore
    ''' handlers check it to tell whether a file is open.
    ''' </summary>
    Private _filePath As String
    ''' <summary>
    ''' One BudgetLine per record, in file order, so list index i matches both ComboBox1 item i and
    ''' the record starting at byte i * RecordSize.
    ''' </summary>
    Private _entries As List(Of BudgetLine)
    ''' <summary>
    ''' The record holds 16 name bytes plus eight 4-byte values: 16 + 8 * 4 = 48.
    ''' </summary>
    Private Const RecordSize As Integer = 48

    ''' <summary>
    ''' Mirrors the spin box into its progress bar and into the selected entry's first value,
    ''' widened to Long. The seven handlers below do the same for the second to eighth values.
    ''' Because LoadSelectedLine and the restore buttons also set spin boxes in code, this event
    ''' carries their changes into _entries too.
    ''' </summary>
    Private Sub OnFirstValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FirstNumericUpDown.ValueChanged
        If Not _entries Is Nothing AndAlso Not _archive Is Nothing Then
            Me.FirstProgressBar.Value = CInt(Me.FirstNumericUpDown.Value)
            Me._entries(Me.ComboBox1.SelectedIndex).FirstValue = CLng(Me.FirstNumericUpDown.Value)
        End If
    End Sub

    Private Sub OnSecondValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SecondNumericUpDown.ValueChanged
        If Not _entries Is Nothing AndAlso Not _archive Is Nothing Then
            Me.SecondProgressBar.Value = CInt(Me.SecondNumericUpDown.Value)
            Me._entries(Me.ComboBox1.SelectedIndex).SecondValue = CLng(Me.SecondNumericUpDown.Value)
        End If
    End Sub

    Private Sub OnThirdValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ThirdNumericUpDown.ValueChanged
        If Not _entries Is Nothing AndAlso Not _archive Is Nothing Then
            Me.ThirdProgressBar.Value = CInt(Me.ThirdNumericUpDown.Value)
            Me._entries(Me.ComboBox1.SelectedIndex).ThirdValue = CLng(Me.ThirdNumericUpDown.Value)
        End If
    End Sub

    Private Sub OnFourthValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FourthNumericUpDown.ValueChanged
        If Not _entries Is Nothing AndAlso Not _archive Is Nothing Then
            Me.FourthProgressBar.Value = CInt(Me.FourthNumericUpDown.Value)
            Me._entries(Me.ComboBox1.SelectedIndex).FourthValue = CLng(Me.FourthNumericUpDown.Value)
        End If
    End Sub

    Private Sub OnFifthValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FifthNumericUpDown.ValueChanged
        If Not _entries Is Nothing AndAlso Not _archive Is Nothing Then
            Me.FifthProgressBar.Value = CInt(Me.FifthNumericUpDown.Value)
            Me._entries(Me.ComboBox1.SelectedIndex).FifthValue = CLng(Me.FifthNumericUpDown.Value)
        End If
    End Sub

    Private Sub OnSixthValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SixthNumericUpDown.ValueChanged
        If Not _entries Is Nothing AndAlso Not _archive Is Nothing Then
            Me.SixthProgressBar.Value = CInt(Me.SixthNumericUpDown.Value)
            Me._entries(Me.ComboBox1.SelectedIndex).SixthValue = CLng(Me.SixthNumericUpDown.Value)
        End If
    End Sub

    Private Sub OnSeventhValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SeventhNumericUpDown.ValueChanged
        If Not _entries Is Nothing AndAlso Not _archive Is Nothing Then
            Me.SeventhProgressBar.Value = CInt(Me.SeventhNumericUpDown.Value)
            Me._entries(Me.ComboBox1.SelectedIndex).SeventhValue = CLng(Me.SeventhNumericUpDown.Value)
        End If
    End Sub

    Private Sub OnEighthValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles EighthNumericUpDown.ValueChanged
        If Not _entries Is Nothing AndAlso Not _archive Is Nothing Then
            Me.EighthProgressBar.Value = CInt(Me.EighthNumericUpDown.Value)
            Me._entries(Me.ComboBox1.SelectedIndex).EighthValue = CLng(Me.EighthNumericUpDown.Value)
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen entry into the text box, spin boxes and bars. Assigning the text box and
    ''' spin boxes raises OnNameChanged and the ValueChanged handlers, which write the same values
    ''' back into this entry. A spin box raises that event only when its value differs, so the bars
    ''' are also set directly below. For example, switching between two lines whose first value is 5
    ''' fires no event, and only the explicit bar assignment updates that bar.
    ''' </summary>
    Private Sub LoadSelectedLine(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If Not _entries Is Nothing AndAlso Not _archive Is Nothing Then
            Dim line As BudgetLine = Me._entries(Me.ComboBox1.SelectedIndex)
            Me.InputTextBox.Text = line.Label
            Me.FirstNumericUpDown.Value = CDec(line.FirstValue)
            Me.SecondNumericUpDown.Value = CDec(line.SecondValue)
            Me.ThirdNumericUpDown.Value = CDec(line.ThirdValue)
            Me.FourthNumericUpDown.Value = CDec(line.FourthValue)
            Me.FifthNumericUpDown.Value = CDec(line.FifthValue)
            Me.SixthNumericUpDown.Value = CDec(line.SixthValue)
            Me.SeventhNumericUpDown.Value = CDec(line.SeventhValue)
            Me.EighthNumericUpDown.Value = CDec(line.EighthValue)
            Me.FirstProgressBar.Value = CInt(line.FirstValue)
            Me.SecondProgressBar.Value = CInt(line.SecondValue)
            Me.ThirdProgressBar.Value = CInt(line.ThirdValue)
            Me.FourthProgressBar.Value = CInt(line.FourthValue)
            Me.FifthProgressBar.Value = CInt(line.FifthValue)
            Me.SixthProgressBar.Value = CInt(line.SixthValue)
            Me.SeventhProgressBar.Value = CInt(line.SeventhValue)
            Me.EighthProgressBar.Value = CInt(line.EighthValue)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the entry's label and the combo box caption in step as the user types. Assigning Items
    ''' at the selected index replaces the caption in place, so list positions still match _entries.
    ''' </summary>
    Private Sub OnNameChanged(ByVal sender As Object, ByVal e As EventArgs) Handles InputTextBox.TextChanged
        If Not _entries Is Nothing AndAlso Not _archive Is Nothing Then
            Me._entries(Me.ComboBox1.SelectedIndex).Label = Me.InputTextBox.Text
            Me.ComboBox1.Items(Me.ComboBox1.SelectedIndex) = Me.InputTextBox.Text
        End If
    End Sub

    ''' <summary>
    ''' Sets every matching spin box to its Maximum. Each assignment goes through the ValueChanged
    ''' handlers, so the selected entry and its bars update as well.
    ''' </summary>
    Private Sub RestoreAllValues(ByVal sender As Object, ByVal e As EventArgs) Handles FirstButton.Click
        If Me._filePath IsNot Nothing Then
            If Me._archive IsNot Nothing Then
                If Not Me._entries Is Nothing Then
                    Dim spinBoxes As New List(Of NumericUpDown)
                    ' Searches only the form's direct child controls, collecting those whose Name
                    ' contains string table entry 2622 and casting each to NumericUpDown.
                    For i = 0 To Me.Controls.Count - 1
                        If Me.Controls(i).Name.Contains(StringTable.GetText(2622)) Then
                            spinBoxes.Add(CType(Me.Controls(i), NumericUpDown))
                        End If
                    Next
                    For i = 0 To spinBoxes.Count - 1
                        spinBoxes(i).Value = spinBoxes(i).Maximum
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the first spin box to its Maximum, which through OnFirstValueChanged also updates the
    ''' selected entry and its bar. The next seven handlers do the same for the second to eighth
    ''' spin boxes, behind the same three checks.
    ''' </summary>
    Private Sub RestoreFirstValue(ByVal sender As Object, ByVal e As EventArgs) Handles SecondButton.Click
        If Me._filePath IsNot Nothing Then
            If Me._archive IsNot Nothing Then
                If Not Me._entries Is Nothing Then
                    Me.FirstNumericUpDown.Value = Me.FirstNumericUpDown.Maximum
                End If
            End If
        End If
    End Sub

    Private Sub RestoreSecondValue(ByVal sender As Object, ByVal e As EventArgs) Handles ThirdButton.Click
        If Me._filePath IsNot Nothing Then
            If Me._archive IsNot Nothing Then
                If Not Me._entries Is Nothing Then
                    Me.SecondNumericUpDown.Value = Me.SecondNumericUpDown.Maximum
                End If
            End If
        End If
    End Sub

    Private Sub RestoreThirdValue(ByVal sender As Object, ByVal e As EventArgs) Handles FourthButton.Click
        If Me._filePath IsNot Nothing Then
            If Me._archive IsNot Nothing Then
                If Not Me._entries Is Nothing Then
                    Me.ThirdNumericUpDown.Value = Me.ThirdNumericUpDown.Maximum
                End If
            End If
        End If
    End Sub

    Private Sub RestoreFourthValue(ByVal sender As Object, ByVal e As EventArgs) Handles FifthButton.Click
        If Me._filePath IsNot Nothing Then
            If Me._archive IsNot Nothing Then
                If Not Me._entries Is Nothing Then
                    Me.FourthNumericUpDown.Value = Me.FourthNumericUpDown.Maximum
                End If
            End If
        End If
    End Sub

    Private Sub RestoreFifthValue(ByVal sender As Object, ByVal e As EventArgs) Handles SixthButton.Click
        If Me._filePath IsNot Nothing Then
            If Me._archive IsNot Nothing Then
                If Not Me._entries Is Nothing Then
                    Me.FifthNumericUpDown.Value = Me.FifthNumericUpDown.Maximum
                End If
            End If
        End If
    End Sub

    Private Sub RestoreSixthValue(ByVal sender As Object, ByVal e As EventArgs) Handles SeventhButton.Click
        If Me._filePath IsNot Nothing Then
            If Me._archive IsNot Nothing Then
                If Not Me._entries Is Nothing Then
                    Me.SixthNumericUpDown.Value = Me.SixthNumericUpDown.Maximum
                End If
            End If
        End If
    End Sub

    Private Sub RestoreSeventhValue(ByVal sender As Object, ByVal e As EventArgs) Handles EighthButton.Click
        If Me._filePath IsNot Nothing Then
            If Me._archive IsNot Nothing Then
                If Not Me._entries Is Nothing Then
                    Me.SeventhNumericUpDown.Value = Me.SeventhNumericUpDown.Maximum
                End If
            End If
        End If
    End Sub

    Private Sub RestoreEighthValue(ByVal sender As Object, ByVal e As EventArgs) Handles NinthButton.Click
        If Me._filePath IsNot Nothing Then
            If Me._archive IsNot Nothing Then
                If Not Me._entries Is Nothing Then
                    Me.EighthNumericUpDown.Value = Me.EighthNumericUpDown.Maximum
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prompts for a file as the form loads. Cancelling leaves nothing open, so the guarded
    ''' handlers stay inert.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Using dialog As New OpenFileDialog
            If dialog.ShowDialog(Me) = DialogResult.OK Then
                Me.OpenArchive(dialog.FileName)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The save is read big-endian: one 48-byte record after another, a name in 16 bytes of
    ''' zero-padded ASCII, then eight 32-bit values. Bytes after the last whole record are kept.
    ''' The name is read and written little-endian, since big-endian reverses text too. A file
    ''' shorter than one record is not opened, and the window stays as it was.
    ''' </summary>
    Friend Sub OpenArchive(ByVal path As String)
        If New IO.FileInfo(path).Length < RecordSize Then Return
        ' The file is read into memory once, and both _archive and _entries are replaced before
        ' any record is parsed.
        Me._archive = New ItemRepository(IO.File.ReadAllBytes(path), ItemRepository.Endian.BigEndian)
        Me._entries = New List(Of BudgetLine)
        ' Integer division drops a trailing partial record. For example, a 100-byte file gives 100
        ' \ 48 = 2 records at offsets 0 and 48, and bytes 96-99 stay untouched in the buffer.
        For i = 0 To CInt(Me._archive.Length \ RecordSize) - 1
            ' Position is set for each record rather than left to follow the reads, so every
            ' record starts exactly at i * 48 however far the label read moved.
            Me._archive.Position = CULng(i * RecordSize)
            Dim line As New BudgetLine
            line.Label = Me._archive.ReadString(ItemRepository.StringType.ASCII, 16, ItemRepository.Endian.LittleEndian).TrimEnd(ChrW(0))
            line.FirstValue = Me._archive.ReadInt32()
            line.SecondValue = Me._archive.ReadInt32()
            line.ThirdValue = Me._archive.ReadInt32()
            line.FourthValue = Me._archive.ReadInt32()
            line.FifthValue = Me._archive.ReadInt32()
            line.SixthValue = Me._archive.ReadInt32()
            line.SeventhValue = Me._archive.ReadInt32()
            line.EighthValue = Me._archive.ReadInt32()
            Me._entries.Add(line)
            Me.ComboBox1.Items.Add(line.Label)
        Next
        ' Assigned only after parsing, so if any read throws, the path stays unset and saving
        ' stays off.
        Me._filePath = path
        ' Selecting the first item raises SelectedIndexChanged, which loads record 0 into the
        ' controls; both guard fields are already set by this point.
        Me.ComboBox1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Writes each entry back into its own record slot in the buffer, then writes the entire buffer
    ''' over the opened file, including the unparsed trailing bytes.
    ''' </summary>
    Private Sub SaveArchive(ByVal sender As Object, ByVal e As EventArgs) Handles FirstToolButton.Click
        If Me._filePath IsNot Nothing Then
            For i = 0 To Me._entries.Count - 1
                Dim line As BudgetLine = Me._entries(i)
                ' Record i starts at i * 48; for example, entry 1 begins at byte 48, and its
                ' values fill bytes 64 through 95.
                Me._archive.Position = CULng(i * RecordSize)
                ' The 16 name bytes are passed to FillStream and then SeekBack before the label is
                ' written. Position is then reset to the record offset plus 16, so the values
                ' always land at bytes 16-47 of the record, whatever position the label write
                ' leaves.
                Me._archive.FillStream(16)
                Me._archive.SeekBack()
                Me._archive.WriteString(line.Label, ItemRepository.StringType.ASCII, ItemRepository.Endian.LittleEndian)
                Me._archive.Position = CULng(i * RecordSize + 16)
                ' CInt narrows each Long back to the 32-bit field it was read from.
                Me._archive.WriteInt32(CInt(line.FirstValue))
                Me._archive.WriteInt32(CInt(line.SecondValue))
                Me._archive.WriteInt32(CInt(line.ThirdValue))
                Me._archive.WriteInt32(CInt(line.FourthValue))
                Me._archive.WriteInt32(CInt(line.FifthValue))
                Me._archive.WriteInt32(CInt(line.SixthValue))
                Me._archive.WriteInt32(CInt(line.SeventhValue))
                Me._archive.WriteInt32(CInt(line.EighthValue))
            Next
            IO.File.WriteAllBytes(Me._filePath, Me._archive.Data)
        End If
    End Sub

    ''' <summary>
    ''' Closes the form; edits held in _entries are not written unless the save button was used
    ''' first.
    ''' </summary>
    Private Sub ExitEditor(ByVal sender As Object, ByVal e As EventArgs) Handles ThirdToolButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds a message from the window title and five string table entries, one per line, and
    ''' shows it in an information box.
    ''' </summary>
    Private Sub ShowSummary(ByVal sender As Object, ByVal e As EventArgs) Handles SecondToolButton.Click
        With New System.Text.StringBuilder
            .AppendLine(StringTable.GetText(2649) & Me.Text)
            .AppendLine(StringTable.GetText(2750))
            .AppendLine(StringTable.GetText(2781))
            .AppendLine(StringTable.GetText(2822))
            .AppendLine(StringTable.GetText(2885))
            .AppendLine(StringTable.GetText(2932))
            MsgBox(.ToString, MsgBoxStyle.Information)
        End With
    End Sub

    ''' <summary>
    ''' Shows four string table entries, one per line, in an information box.
    ''' </summary>
    Private Sub ShowHelp(ByVal sender As Object, ByVal e As EventArgs) Handles FourthToolButton.Click
        With New System.Text.StringBuilder
            .AppendLine(StringTable.GetText(3009))
            .AppendLine(StringTable.GetText(3118))
            .AppendLine(StringTable.GetText(3195))
            .AppendLine(StringTable.GetText(3276))
            MsgBox(.ToString, MsgBoxStyle.Information)
        End With
    End Sub

    ''' <summary>
    ''' Passes string table entry 3301 to Process.Start, which opens it with the system's default
    ''' handler.
    ''' </summary>
    Private Sub OnLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start(StringTable.GetText(3301))
    End Sub

End Class
