' Stand-in for the dcmNET DICOM library (no registry serves a DICOM package here): only the
' members that MainForm1 calls. Reads and writes DICOM Part 10 files: the preamble, "DICM", the
' file meta group in explicit VR little endian, then the data set in implicit or explicit VR
' little endian as (0002,0010) names it. Elements of undefined length are kept whole as read.
Imports System.IO
Imports System.Text

Namespace dcmNET

    Public Class DicomFile
        Private ReadOnly preamble As Byte()

        Public ReadOnly Property DicomSet As New DicomSet

        Public Sub New(path As String)
            Dim data As Byte() = File.ReadAllBytes(path)
            preamble = data.Take(128).ToArray()
            Dim pos As Integer = 132
            While pos < data.Length
                Dim implicitVR As Boolean = BitConverter.ToUInt16(data, pos) <> 2 AndAlso DicomSet.Implicit
                DicomSet.AddElement(DicomElement.Read(data, pos, implicitVR))
            End While
        End Sub

        Public Sub Write(path As String)
            Using out As New BinaryWriter(File.Create(path))
                out.Write(preamble)
                out.Write(Encoding.ASCII.GetBytes("DICM"))
                Dim implicitVR As Boolean = DicomSet.Implicit
                For Each element As DicomElement In DicomSet.Elements.Values
                    element.WriteTo(out, element.Group <> 2 AndAlso implicitVR)
                Next
            End Using
        End Sub
    End Class

    Public Class DicomSet
        Friend ReadOnly Elements As New SortedDictionary(Of UInteger, DicomElement)

        ' Implicit VR little endian is the one syntax without VRs; all others here are explicit.
        Friend ReadOnly Property Implicit As Boolean
            Get
                Dim syntax As DicomElement = GetElement(2, &H10)
                Return syntax IsNot Nothing AndAlso syntax.GetValueAsString(0) = "1.2.840.10008.1.2"
            End Get
        End Property

        Public Function GetElement(group As Integer, element As Integer) As DicomElement
            Dim found As DicomElement = Nothing
            Elements.TryGetValue(DicomElement.Tag(group, element), found)
            Return found
        End Function

        Public Sub RemoveElement(group As Integer, element As Integer)
            Elements.Remove(DicomElement.Tag(group, element))
        End Sub

        Public Sub AddElement(element As DicomElement)
            Elements(DicomElement.Tag(element.Group, element.Element)) = element
        End Sub
    End Class

    Public Class DicomElement
        ' VRs whose explicit header has two reserved bytes and a 4-byte length.
        Private Shared ReadOnly LongVRs As String() = {"OB", "OD", "OF", "OL", "OV", "OW", "SQ", "SV", "UC", "UN", "UR", "UT", "UV"}

        Friend ReadOnly Group As Integer
        Friend ReadOnly Element As Integer
        Private ReadOnly vr As String
        Private ReadOnly value As Byte()
        ' The value holds the items and the delimitation item as read.
        Private ReadOnly undefinedLength As Boolean

        Public Sub New(group As Integer, element As Integer, vr As String, value As String)
            Me.New(group, element, vr, Encoding.ASCII.GetBytes(If(value.Length Mod 2 = 0, value, value & " ")), False)
        End Sub

        Private Sub New(group As Integer, element As Integer, vr As String, value As Byte(), undefinedLength As Boolean)
            Me.Group = group
            Me.Element = element
            Me.vr = vr
            Me.value = value
            Me.undefinedLength = undefinedLength
        End Sub

        Friend Shared Function Tag(group As Integer, element As Integer) As UInteger
            Return CUInt(group) << 16 Or CUInt(element)
        End Function

        Public Function GetValue() As Byte()
            Return value
        End Function

        Public Function GetValueAsString(index As Integer) As String
            Return Encoding.ASCII.GetString(value).Split("\"c)(index).Trim(" "c, ChrW(0))
        End Function

        ' Reads the element at pos and moves pos past it.
        Friend Shared Function Read(data As Byte(), ByRef pos As Integer, implicitVR As Boolean) As DicomElement
            Dim group As Integer = BitConverter.ToUInt16(data, pos)
            Dim element As Integer = BitConverter.ToUInt16(data, pos + 2)
            Dim vr As String = Nothing
            Dim length As UInteger
            If implicitVR OrElse group = &HFFFE Then
                length = BitConverter.ToUInt32(data, pos + 4)
                pos += 8
            Else
                vr = Encoding.ASCII.GetString(data, pos + 4, 2)
                If LongVRs.Contains(vr) Then
                    length = BitConverter.ToUInt32(data, pos + 8)
                    pos += 12
                Else
                    length = BitConverter.ToUInt16(data, pos + 6)
                    pos += 8
                End If
            End If
            Dim start As Integer = pos
            Dim undefinedLength As Boolean = length = &HFFFFFFFFUI
            If undefinedLength Then
                ' Items and nested elements up to the sequence or item delimitation item.
                Dim inner As DicomElement
                Do
                    inner = Read(data, pos, implicitVR)
                Loop Until inner.Group = &HFFFE AndAlso (inner.Element = &HE0DD OrElse inner.Element = &HE00D)
            Else
                pos += CInt(length)
            End If
            Return New DicomElement(group, element, vr, New ArraySegment(Of Byte)(data, start, pos - start).ToArray(), undefinedLength)
        End Function

        Friend Sub WriteTo(out As BinaryWriter, implicitVR As Boolean)
            out.Write(CUShort(Group))
            out.Write(CUShort(Element))
            Dim length As UInteger = If(undefinedLength, &HFFFFFFFFUI, CUInt(value.Length))
            If implicitVR Then
                out.Write(length)
            Else
                out.Write(Encoding.ASCII.GetBytes(vr))
                If LongVRs.Contains(vr) Then
                    out.Write(0US)
                    out.Write(length)
                Else
                    out.Write(CUShort(length))
                End If
            End If
            out.Write(value)
        End Sub
    End Class

End Namespace
