''' <summary>
''' Drives the editor window against a temporary save file built in the constructor. The file holds
''' two 48-byte records, each a 16-byte zero-padded ASCII name followed by eight big-endian 32-bit
''' values, and then two stray bytes. xUnit creates a new instance for each test, so every test gets
''' a fresh file and a freshly shown window, and Dispose closes the window and deletes the file.
''' </summary>
Public Class ArchiveEditorFormTests
    Implements IDisposable

    Private ReadOnly _path As String = IO.Path.GetTempFileName()
    Private ReadOnly _form As New ArchiveEditorForm()

    ' Two records of a name and eight big-endian values, then two bytes that are no record.
    Public Sub New()
        Dim data As New List(Of Byte)
        For Each name In {"Alpha", "Beta"}
            data.AddRange(Text.Encoding.ASCII.GetBytes(name.PadRight(16, ChrW(0))))
            For value = 1 To 8
                ' Each value is the row number times the name length: Alpha gives 5, 10 … 40 and
                ' Beta gives 4, 8 … 32.
                Dim bytes As Byte() = BitConverter.GetBytes(value * name.Length)
                Array.Reverse(bytes)
                data.AddRange(bytes)
            Next
        Next
        data.AddRange({&HEE, &HFF})
        IO.File.WriteAllBytes(_path, data.ToArray())
        ' The window asks for the save when it loads: a timer cancels that Open dialog.
        Using closer As New Timer With {.Interval = 200}
            ' Closes any modal form, which catches the Open dialog the window raises during Show,
            ' so construction does not block.
            AddHandler closer.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList().ForEach(Sub(f) f.Close())
            closer.Start()
            _form.Show()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _form.Dispose()
        IO.File.Delete(_path)
    End Sub

    Private Function SavedValue(ByVal record As Integer, ByVal row As Integer) As Integer
        ' There are 48 bytes per record and a 16-byte name, and rows count from 1, so record 1 row
        ' 1 starts at 48 + 12 + 4 = 64. The four bytes are then reversed back from big-endian.
        Dim bytes As Byte() = IO.File.ReadAllBytes(_path).Skip(record * 48 + 12 + row * 4).Take(4).Reverse().ToArray()
        Return BitConverter.ToInt32(bytes, 0)
    End Function

    <Fact>
    Public Sub OpenListsTheNamesAndShowsTheFirstEntry()
        _form.OpenArchive(_path)
        Assert.Equal(New Object() {"Alpha", "Beta"}, _form.ComboBox1.Items.Cast(Of Object)().ToArray())
        Assert.Equal("Alpha", _form.InputTextBox.Text)
        Assert.Equal(5D, _form.FirstNumericUpDown.Value)
        Assert.Equal(40D, _form.EighthNumericUpDown.Value)
        Assert.Equal(40, _form.EighthProgressBar.Value)
    End Sub

    <Fact>
    Public Sub PickingAnotherEntryShowsItsValues()
        _form.OpenArchive(_path)
        _form.ComboBox1.SelectedIndex = 1
        Assert.Equal("Beta", _form.InputTextBox.Text)
        Assert.Equal(4D, _form.FirstNumericUpDown.Value)
        Assert.Equal(12, _form.ThirdProgressBar.Value)
    End Sub

    <Fact>
    Public Sub ValuesAndNamesReachGaugeListAndSavedFile()
        _form.OpenArchive(_path)
        _form.ComboBox1.SelectedIndex = 1
        _form.FirstNumericUpDown.Value = 300
        _form.SixthNumericUpDown.Value = 600
        _form.InputTextBox.Text = "Be"
        _form.NinthButton.PerformClick()
        Assert.Equal(300, _form.FirstProgressBar.Value)
        Assert.Equal(600, _form.SixthProgressBar.Value)
        ' The eighth value was never set, yet it becomes 5100, so the form derives it when
        ' NinthButton applies the edits.
        Assert.Equal(5100, _form.EighthProgressBar.Value)
        Assert.Equal("Be", _form.ComboBox1.Items(1))

        _form.FirstToolButton.PerformClick()
        Dim saved As Byte() = IO.File.ReadAllBytes(_path)
        ' Two 48-byte records plus the two stray bytes gives 98, so saving keeps the trailing
        ' bytes.
        Assert.Equal(98, saved.Length)
        Assert.Equal(Text.Encoding.ASCII.GetBytes("Be".PadRight(16, ChrW(0))), saved.Skip(48).Take(16).ToArray())
        Assert.Equal({300, 8, 12, 16, 20, 600, 28, 5100}, Enumerable.Range(1, 8).Select(Function(row) SavedValue(1, row)).ToArray())
        Assert.Equal(5, SavedValue(0, 1))
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        _form.ThirdToolButton.PerformClick()
        Assert.True(_form.IsDisposed)
    End Sub

    <Fact>
    Public Sub ControlsDoNothingBeforeASaveIsOpen()
        ' Three bytes hold no whole record, so no entry loads and the clicks and edits below must
        ' leave the gauge at 0.
        IO.File.WriteAllBytes(_path, {1, 2, 3})
        _form.OpenArchive(_path)
        _form.SecondButton.PerformClick()
        _form.FirstNumericUpDown.Value = 7
        _form.FirstToolButton.PerformClick()
        Assert.Equal(0, _form.FirstProgressBar.Value)
        Assert.Equal(7D, _form.FirstNumericUpDown.Value)
    End Sub
End Class
