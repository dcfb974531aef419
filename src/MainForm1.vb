' Windows form that reads patient and study fields from dropped DICOM files and writes copies of
' them with a new patient ID. The drag handlers fill the list with file paths. Button1 shows
' fields from the first entry only, and 変換Bt rewrites every entry into the folder held in
' dicompath. Load must run first, because it blocks a second instance and creates that folder.
' Button2 clears both the shown fields and the list, and Button3 opens the output folder.
Imports dcmNET
Imports System.IO

Public Class MainForm1
    ''' <summary>
    ''' Output folder set in Load; 変換 and Button3 both build paths from it.
    ''' </summary>
    Public dicompath As String

    Private Sub MainForm1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.KeyPreview = True
        ''二重起動時の警告メッセージを表示'
        If 二重起動防止.PrevInstance = False Then
        Else
            ' End stops the process at once, so no setup below runs when another instance is
            ' found.
            MessageBox.Show("既に起動しています")
            Me.Close()
            End
        End If
        ' The form stays hidden while its size, border and output folder are set, and is shown
        ' again at the end of Load.
        Me.Visible = False
        Me.Width = 960
        Me.Height = 560
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle

        dicompath = "C:\簡単DICOM_出力"
        ' Only a missing folder is created; files already there are kept and can be overwritten by
        ' 変換.
        If Directory.Exists(dicompath) = False Then
            Directory.CreateDirectory(dicompath)
        End If
        Me.Visible = True
        pid変更.Focus()
    End Sub


    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Application.Exit()
        End
    End Sub

    Private Sub 変換Bt_Click(sender As System.Object, e As System.EventArgs) Handles 変換Bt.Click
        If pid変更.Text.Length = 0 Then
            MsgBox("変更する 患者ID が入力されていません。", MsgBoxStyle.Critical)
            pid変更.Focus()
            Exit Sub
        End If

        変換()
        ' The list is emptied after writing, so pressing again writes nothing until files are
        ' dropped again; the shown fields are kept.
        ListBox1.Items.Clear()

        MsgBox("新しい 患者ID に変更が完了しました。", MsgBoxStyle.Information)
        Button3.Focus()
    End Sub

    ''' <summary>
    ''' For each listed path, replaces tag (0010,0020) and writes the result. The old element is
    ''' removed first so the set keeps a single value. StrConv Narrow turns full-width characters
    ''' into half-width, so "１２３" becomes "123". A failing load or write ends the loop, and files
    ''' written before it stay in place.
    ''' </summary>
    Private Sub 変換()
        Dim i As Integer
        ' Each output path written in this run, with the listed file written there.
        Dim 出力済み As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For i = 0 To ListBox1.Items.Count - 1
            Dim ic As New DicomFile(ListBox1.Items(i).ToString)
            ic.DicomSet.RemoveElement(&H10, &H20)
            ic.DicomSet.AddElement(New DicomElement(&H10, &H20, "LO", StrConv(Trim(pid変更.Text), VbStrConv.Narrow)))
            ' The last segment after a backslash or a slash is the file name, so "D:\img\a.dcm" is
            ' written as "C:\簡単DICOM_出力\id_a.dcm".
            Dim file() As String = ListBox1.Items(i).ToString.Split("\"c, "/"c)
            Dim c As Integer = file.Length
            ' A file of the same name from another folder is numbered, as "id2_a.dcm", "id3_a.dcm"
            ' and so on, so that it does not overwrite the one written before it.
            Dim 出力先 As String = dicompath & "\id_" & file(c - 1)
            Dim n As Integer = 1
            ' The same source path listed twice matches its own entry, so it keeps its first name
            ' and is rewritten rather than numbered.
            While 出力済み.ContainsKey(出力先) AndAlso 出力済み(出力先) <> ListBox1.Items(i).ToString
                n += 1
                出力先 = dicompath & "\id" & n & "_" & file(c - 1)
            End While
            出力済み(出力先) = ListBox1.Items(i).ToString
            ic.Write(出力先)
        Next i
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not (ListBox1.Items.Count = 0) Then
            ' Name (0010,0010) and study description (0008,1030) are read as raw bytes and
            ' converted from ISO-2022-JP to UTF-16; the other tags are read as strings.
            Dim utf16 As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-16")
            Dim iso As Object = System.Text.Encoding.GetEncoding("iso-2022-jp")
            Dim 生年月日文字 As String = ""
            Dim dicom As New DicomFile(ListBox1.Items(0).ToString)
            If Not dicom.DicomSet.GetElement(&H10, &H10) Is Nothing Then
                Dim byte_name As Byte() = dicom.DicomSet.GetElement(&H10, &H10).GetValue()
                Dim result1 As Byte() = System.Text.Encoding.Convert(iso, utf16, byte_name)
                Dim name_re As String = utf16.GetString(result1)
                ' Removes the three-character sequence ESC, ")", "I" from the decoded name.
                pname.Text = Replace(name_re, ChrW(&H1B) & ")" & "I", "")
            End If
            If Not dicom.DicomSet.GetElement(&H10, &H20) Is Nothing Then
                PID.Text = dicom.DicomSet.GetElement(&H10, &H20).GetValueAsString(0)
            End If
            If Not dicom.DicomSet.GetElement(&H10, &H30) Is Nothing Then
                生年月日文字 = dicom.DicomSet.GetElement(&H10, &H30).GetValueAsString(0)
                If 生年月日文字 = "" Then
                    生年月日.Text = ""
                Else
                    生年月日.Text = Mid(生年月日文字, 1) & "/" & Mid(生年月日文字, 5) & "/" & Mid(生年月日文字, 7)
                End If
            End If
            If Not dicom.DicomSet.GetElement(&H10, &H40) Is Nothing Then
                性別.Text = dicom.DicomSet.GetElement(&H10, &H40).GetValueAsString(0)
            End If
            Dim 検査日文字 As String
            If Not dicom.DicomSet.GetElement(&H8, &H20) Is Nothing Then
                検査日文字 = dicom.DicomSet.GetElement(&H8, &H20).GetValueAsString(0)
                If 検査日文字 = "" Then
                    検査日.Text = ""
                Else
                    検査日.Text = 検査日文字.Substring(0, 4) & "/" & 検査日文字.Substring(4, 2) & "/" & 検査日文字.Substring(6, 2)
                End If
            End If
            If Not dicom.DicomSet.GetElement(&H8, &H50) Is Nothing Then
                検査番号.Text = dicom.DicomSet.GetElement(&H8, &H50).GetValueAsString(0)
            End If
            If Not dicom.DicomSet.GetElement(&H8, &H1030) Is Nothing Then
                Dim byte_re As Byte() = dicom.DicomSet.GetElement(&H8, &H1030).GetValue()
                Dim result1 As Byte() = System.Text.Encoding.Convert(iso, utf16, byte_re)
                Dim moji_re As String = utf16.GetString(result1)
                検査記述.Text = moji_re
            End If
            If Not dicom.DicomSet.GetElement(&H8, &H60) Is Nothing Then
                Modality.Text = dicom.DicomSet.GetElement(&H8, &H60).GetValueAsString(0)
            End If
            pid変更.Focus()
        End If
    End Sub

    Private Sub ListBox1_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles ListBox1.DragDrop
        ' Every dropped path is added as given, with no check for type or duplicates.
        Dim FName As String() = DirectCast(e.Data.GetData(DataFormats.FileDrop, False), String())
        Dim i As Integer
        For i = 0 To FName.Length - 1
            ListBox1.Items.Add(FName(i))
        Next
    End Sub

    Private Sub ListBox1_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles ListBox1.DragEnter
        ' Only file-drop data is accepted; anything else shows the no-drop cursor.
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Resets every shown field, the new ID box and the list, leaving the output folder
        ' untouched.
        pname.Text = ""
        PID.Text = ""
        生年月日.Text = ""
        性別.Text = ""
        検査日.Text = ""
        検査番号.Text = ""
        検査記述.Text = ""
        Modality.Text = ""
        pid変更.Text = ""

        ListBox1.Items.Clear()
        pid変更.Focus()
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' Opens a new Explorer window at the output folder.
        Process.Start("EXPLORER.EXE", "/n, " & dicompath)
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.company.example")

    End Sub

End Class
