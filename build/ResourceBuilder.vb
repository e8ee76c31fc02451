Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

' Writes the master's string resource (Win32 resource 101, RT_RCDATA) as a .res file for <Win32Resource>.
' Arguments: the markup file, the designer file, the .res file to write. The markup file holds the pieces in the
' order of their offsets, each after a line "<%-- piece N ... --%>"; the designer's WriteUTF8ResourceString and
' CreateResourceBasedLiteralControl calls give each piece's offset and size, and each piece is padded with spaces to it.
Module ResourceBuilder

    Function Main(ByVal args() As String) As Integer
        Dim pieces() As String = Regex.Split(File.ReadAllText(args(0)), "\r?\n?^<%-- piece \d+.*--%>\r?\n", RegexOptions.Multiline)
        Dim slots = Regex.Matches(File.ReadAllText(args(1)), "(?:WriteUTF8ResourceString\(__w|CreateResourceBasedLiteralControl\()\s*,?\s*(\d+), (\d+)").
            Select(Function(m) New With {.Offset = CInt(m.Groups(1).Value), .Size = CInt(m.Groups(2).Value)}).OrderBy(Function(s) s.Offset).ToList()
        If pieces.Length - 1 <> slots.Count Then
            Console.Error.WriteLine("ResourceBuilder: " & (pieces.Length - 1) & " pieces in " & args(0) & ", " & slots.Count & " in " & args(1))
            Return 1
        End If
        Dim data As New MemoryStream()
        For i As Integer = 0 To slots.Count - 1
            Dim bytes() As Byte = Encoding.UTF8.GetBytes(pieces(i + 1))
            If data.Length <> slots(i).Offset OrElse bytes.Length > slots(i).Size Then
                Console.Error.WriteLine("ResourceBuilder: piece " & i & " is " & bytes.Length & " bytes at " & data.Length & ", its slot " & slots(i).Size & " bytes at " & slots(i).Offset)
                Return 1
            End If
            data.Write(bytes, 0, bytes.Length)
            For j As Integer = bytes.Length To slots(i).Size - 1
                data.WriteByte(32)
            Next
        Next
        Using w As New BinaryWriter(File.Create(args(2)))
            WriteHeader(w, 0, 0, 0, 0)
            WriteHeader(w, CInt(data.Length), 10, 101, &H30)
            w.Write(data.ToArray())
            For j As Long = data.Length To ((data.Length + 3) \ 4) * 4 - 1
                w.Write(CByte(0))
            Next
        End Using
        Return 0
    End Function

    ' One 32-byte resource header: sizes, numeric type and name, data version, memory flags, language, version, characteristics.
    Sub WriteHeader(ByVal w As BinaryWriter, ByVal dataSize As Integer, ByVal type As UShort, ByVal name As UShort, ByVal flags As UShort)
        w.Write(dataSize)
        w.Write(32)
        w.Write(CUShort(&HFFFF)) : w.Write(type)
        w.Write(CUShort(&HFFFF)) : w.Write(name)
        w.Write(0)
        w.Write(flags) : w.Write(CUShort(0))
        w.Write(0) : w.Write(0)
    End Sub

End Module
