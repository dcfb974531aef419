Imports System.Reflection
Imports System.Text

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' data/implicit.dcm (implicit VR) and data/explicit.dcm (JPEG baseline, so explicit VR, with
' encapsulated pixel data) hold the same header: a patient name in ISO-2022-JP with kanji, the
' ID ID0001, and a sequence of undefined length.
Public Class MainForm1Tests
    Implements IDisposable

    Private ReadOnly data As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")
    Private ReadOnly work As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly form As New MainForm1

    Public Sub New()
        ' The output folder is made in the working folder: each test gets its own.
        Environment.CurrentDirectory = work
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        Environment.CurrentDirectory = Path.GetTempPath()
        Directory.Delete(work, True)
    End Sub

    ' MsgBox is modal: a timer closes each box that the click opens, and they are counted.
    Private Function ClickClosingMessages(button As Button) As Integer
        Dim closed As Integer = 0
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form).ToArray()
                                           box.Close()
                                           closed += 1
                                       Next
                                   End Sub
            timer.Start()
            button.PerformClick()
        End Using
        Return closed
    End Function

    ' Raises the list's drag event (DragEnter or DragDrop) as a drop from a file manager does.
    Private Function Drag(eventName As String, data As IDataObject) As DragDropEffects
        Dim e As New DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        GetType(Control).GetMethod("On" & eventName, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.ListBox1, {e})
        Return e.Effect
    End Function

    <Fact>
    Public Sub StartShowsTheFormAndMakesTheOutputFolder()
        Assert.True(form.Visible)
        Assert.True(Directory.Exists(form.dicompath))
        Assert.False(二重起動防止.PrevInstance())
    End Sub

    <Fact>
    Public Sub DroppedFilesAreListed()
        Dim files As String() = {Path.Combine(data, "implicit.dcm"), Path.Combine(data, "explicit.dcm")}
        Dim dropped As New DataObject(DataFormats.FileDrop, files)
        Assert.Equal(DragDropEffects.None, Drag("DragEnter", New DataObject(DataFormats.Text, "text")))
        Assert.Equal(DragDropEffects.All, Drag("DragEnter", dropped))
        Drag("DragDrop", dropped)
        Assert.Equal(files.Reverse(), form.ListBox1.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub ReadFillsTheHeaderFields()
        form.Button1.PerformClick()
        Assert.Equal("", form.PID.Text)
        form.ListBox1.Items.Add(Path.Combine(data, "implicit.dcm"))
        form.Button1.PerformClick()
        Assert.Equal("ID0001", form.PID.Text)
        Assert.Equal("ﾔﾏﾀﾞ^ｲﾁﾛｳ=山田^一郎", form.pname.Text)
        Assert.Equal("M", form.性別.Text)
        Assert.Equal("1980/01/02", form.生年月日.Text)
        Assert.Equal("2024/03/15", form.検査日.Text)
        Assert.Equal("ACC123", form.検査番号.Text)
        Assert.Equal("胸部CT", form.検査記述.Text)
        Assert.Equal("CT", form.Modality.Text)
    End Sub

    <Fact>
    Public Sub ChangeWritesEachFileWithTheNewIdAndTheRestUnchanged()
        For Each name As String In {"implicit.dcm", "explicit.dcm"}
            form.ListBox1.Items.Add(Path.Combine(data, name))
        Next
        form.pid変更.Text = " ＮＥＷ１２３ "
        Assert.Equal(1, ClickClosingMessages(form.変換Bt))
        Assert.Empty(form.ListBox1.Items)
        For Each name As String In {"implicit.dcm", "explicit.dcm"}
            Dim latin As Encoding = Encoding.GetEncoding("iso-8859-1")
            Dim expected As String = latin.GetString(File.ReadAllBytes(Path.Combine(data, name))).Replace("ID0001", "NEW123")
            Assert.Equal(expected, latin.GetString(File.ReadAllBytes(form.dicompath & "\id_" & name)))
        Next
    End Sub

    <Fact>
    Public Sub ChangeKeepsFilesOfOneNameFromTwoFolders()
        For Each name As String In {"implicit.dcm", "explicit.dcm"}
            Directory.CreateDirectory(Path.Combine(work, name))
            File.Copy(Path.Combine(data, name), Path.Combine(work, name, "a.dcm"))
            form.ListBox1.Items.Add(Path.Combine(work, name, "a.dcm"))
        Next
        form.pid変更.Text = "NEW123"
        Assert.Equal(1, ClickClosingMessages(form.変換Bt))
        ' The list is sorted: explicit.dcm's folder comes first.
        Assert.Equal(New FileInfo(Path.Combine(data, "explicit.dcm")).Length, New FileInfo(form.dicompath & "\id_a.dcm").Length)
        Assert.Equal(New FileInfo(Path.Combine(data, "implicit.dcm")).Length, New FileInfo(form.dicompath & "\id2_a.dcm").Length)
    End Sub

    <Fact>
    Public Sub ChangeWithoutIdOnlyWarns()
        form.ListBox1.Items.Add(Path.Combine(data, "implicit.dcm"))
        Assert.Equal(1, ClickClosingMessages(form.変換Bt))
        Assert.Single(form.ListBox1.Items)
        Assert.Empty(Directory.GetFiles("."))
    End Sub

    <Fact>
    Public Sub ClearEmptiesFieldsAndList()
        form.ListBox1.Items.Add(Path.Combine(data, "explicit.dcm"))
        form.Button1.PerformClick()
        form.pid変更.Text = "NEW123"
        form.Button2.PerformClick()
        Assert.Empty(form.ListBox1.Items)
        For Each field As Control In {form.pname, form.PID, form.性別, form.検査日, form.検査番号, form.検査記述, form.Modality, form.pid変更}
            Assert.Equal("", field.Text)
        Next
        Assert.Equal("    /  /", form.生年月日.Text)
    End Sub

    <Fact>
    Public Sub OpenStartsExplorer()
        form.Button3.PerformClick()
    End Sub

End Class
