' Stand-in for the host editor's KernFileIO: the page file that the host reads and writes.
' One string a line in a UTF-8 text file; with no path it stays in memory.
Namespace KernFileIO
    Public Class KernFileIO
        Private m_path As String
        Private m_lines As New List(Of String)
        Private m_pos As Integer = 0

        Public Sub New(Optional ByVal path As String = Nothing, Optional ByVal forWrite As Boolean = False)
            If forWrite Then
                m_path = path
            ElseIf path IsNot Nothing Then
                m_lines.AddRange(File.ReadAllLines(path, Encoding.UTF8))
            End If
        End Sub

        Public Sub WriteString(ByVal s As String)
            m_lines.Add(s)
        End Sub

        ' Reads the next string; past the end it throws.
        Public Sub LoadStringW(ByRef s As String)
            If m_pos >= m_lines.Count Then Throw New EndOfStreamException()
            s = m_lines(m_pos)
            m_pos += 1
        End Sub

        Public Function Tell() As Integer
            Return m_pos
        End Function

        Public Sub SeekFromSet(ByVal pos As Integer)
            m_pos = pos
        End Sub

        Public Sub Close()
            If m_path IsNot Nothing Then File.WriteAllLines(m_path, m_lines, New UTF8Encoding(False))
        End Sub
    End Class
End Namespace
