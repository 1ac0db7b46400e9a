' Stand-in for the RFID tag that the readers (MasterRD.dll, MF_API.dll, EasyPOD.DLL and the UHF reader
' classes) "see": the tag is a small text file a user can write. While the file exists a tag is on the
' reader; what the program writes to the tag is kept in the same file.
' The file is named by the environment variable MIVERA_RFID_TAG_FILE, else rfid_tag.txt in the program's folder.
' Lines (hex, case-insensitive; "#" starts a comment):
'   UID=04A1B2C3                           HF serial number (rf_anticoll / MF_Anticoll)
'   UHF=E2003412B8020116                   UHF tag id (EasyPOD ReadData bytes 4.., UHF reader bank 2)
'   KEY=FFFFFFFFFFFF                       Mifare key A of every sector (default FFFFFFFFFFFF)
'   BLOCK1=12AB0000000000000000000000000000  16-byte data blocks; blocks not given read as zeros
Imports System.IO

Namespace Devices

    Public NotInheritable Class TagFile

        Private Sub New()
        End Sub

        Public Shared Function Path() As String
            Dim p As String = Environment.GetEnvironmentVariable("MIVERA_RFID_TAG_FILE")
            If String.IsNullOrEmpty(p) Then p = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rfid_tag.txt")
            Return p
        End Function

        ''' <summary>Reads the tag's lines as KEY -> hex bytes; Nothing when no tag is on the reader.</summary>
        Public Shared Function Read() As Dictionary(Of String, Byte())
            Dim p As String = Path()
            If Not File.Exists(p) Then Return Nothing
            Dim tag As New Dictionary(Of String, Byte())(StringComparer.OrdinalIgnoreCase)
            For Each line As String In File.ReadAllLines(p)
                Dim s As String = line
                If s.Contains("#") Then s = s.Substring(0, s.IndexOf("#"c))
                Dim i As Integer = s.IndexOf("="c)
                If i <= 0 Then Continue For
                tag(s.Substring(0, i).Trim()) = FromHex(s.Substring(i + 1))
            Next
            Return tag
        End Function

        Public Shared Function Value(key As String) As Byte()
            Dim tag = Read()
            If tag Is Nothing OrElse Not tag.ContainsKey(key) OrElse tag(key).Length = 0 Then Return Nothing
            Return tag(key)
        End Function

        ''' <summary>Sets one line of the tag file (adds it when missing), keeping the other lines as they are.</summary>
        Public Shared Sub Write(key As String, data As Byte())
            Dim p As String = Path()
            Dim lines As New List(Of String)(File.ReadAllLines(p))
            Dim newLine As String = key & "=" & ToHex(data, 0, data.Length)
            Dim found As Boolean = False
            For i As Integer = 0 To lines.Count - 1
                Dim k As Integer = lines(i).IndexOf("="c)
                If k > 0 AndAlso Not lines(i).TrimStart().StartsWith("#") AndAlso String.Equals(lines(i).Substring(0, k).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                    lines(i) = newLine
                    found = True
                End If
            Next
            If Not found Then lines.Add(newLine)
            File.WriteAllLines(p, lines)
        End Sub

        ''' <summary>Data block n (16 bytes); block 0 holds the UID as on a Mifare card.</summary>
        Public Shared Function Block(n As Integer) As Byte()
            Dim b(15) As Byte
            Dim v As Byte() = Value("BLOCK" & n)
            If v Is Nothing AndAlso n = 0 Then v = Value("UID")
            If v IsNot Nothing Then Array.Copy(v, b, Math.Min(16, v.Length))
            Return b
        End Function

        Public Shared Function FromHex(s As String) As Byte()
            Dim h As String = s.Replace(" ", "").Replace("-", "").Replace(":", "").Trim()
            Dim b(h.Length \ 2 - 1) As Byte
            For i As Integer = 0 To b.Length - 1
                b(i) = Convert.ToByte(h.Substring(i * 2, 2), 16)
            Next
            Return b
        End Function

        Public Shared Function ToHex(b As Byte(), start As Integer, count As Integer) As String
            Return BitConverter.ToString(b, start, count).Replace("-", "")
        End Function

    End Class

End Namespace
