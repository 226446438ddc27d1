' Provides display text read from a per-language text file, with only one language loaded and
' shared at a time. GetInstance creates that language on first use, or when a different name is
' requested, by reading the file line by line into parsed label/value pairs. GetValue and IsLoaded
' then read from that shared instance, so GetInstance must run first for any text other than the
' supplied defaults.
Option Explicit On
Imports System.IO

Public Class clsLanguage
    Public ReadOnly Name As String

    Private Sub New(ByVal _name As String)
        Me.Name = _name
        Dim filePath As String = Path.Combine(languageFolder, _name & ".txt")
        Me.colLines = Me.LoadLanguage(filePath)
    End Sub

    Public Shared ReadOnly Property GetInstance(ByVal _name As String) As clsLanguage
        Get
            If IsNothing(cLang) Then
                cLang = New clsLanguage(_name)
            Else
                ' Asking again for the same name reuses the lines already loaded; a different name
                ' drops them and reads the new file.
                If cLang.Name <> _name Then
                    cLang = New clsLanguage(_name)
                End If
            End If
            Return cLang
        End Get
    End Property

    Private colLines As Collection ' of clsLanguageLine
    Private Shared cLang As clsLanguage = Nothing

    Private Function LoadLanguage(ByVal languagePath As String) As Collection
        Dim col As New Collection

        If Not File.Exists(languagePath) Then
            MessageBox.Show("Language file not found: " & languagePath, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' A missing file leaves colLines as Nothing, so GetValue returns each default and
            ' IsLoaded reports False.
            Return Nothing
        End If

        Dim sr As New StreamReader(languagePath, System.Text.Encoding.UTF8)
        While Not sr.EndOfStream

            ' Blank, "#" comment and malformed lines come back as Nothing and are skipped.
            Dim lline As clsLanguageLine = clsLanguageLine.CreateFromLine(sr.ReadLine)
            If Not IsNothing(lline) Then col.Add(lline)

        End While
        sr.Close()

        Return col
    End Function

    Public Shared ReadOnly Property IsLoaded() As Boolean
        Get
            If Not IsNothing(cLang.colLines) Then
                If cLang.colLines.Count > 0 Then Return True
            End If
            Return False
        End Get
    End Property

    Private Class clsLanguageLine
        Public ReadOnly Label As String
        Public ReadOnly Value As String

        Private Sub New(ByVal _label As String, ByVal _value As String)
            Me.Label = _label
            Me.Value = _value
        End Sub

        Public Shared Function CreateFromLine(ByVal line As String) As clsLanguageLine
            'line structure:  [label]: value

            If Len(Trim(line)) = 0 Then Return Nothing
            If Left(line, 1) = "#" Then Return Nothing
            If Left(line, 1) <> "[" Then Return Nothing
            line = Mid(line, 2)

            ' Example: "[Title]: Hello" becomes "Title]: Hello", InStr gives 6, the label is the
            ' first 5 characters "Title", and the value starts at character 8, " Hello", which is
            ' trimmed to "Hello".
            Dim locateFrom As Integer = InStr(line, "]:")
            If locateFrom = 0 Then Return Nothing

            Dim _label As String = Left(line, locateFrom - 1)
            Dim _value As String = Mid(line, locateFrom + 2)

            If Len(_label) > 0 And Len(_value) > 0 Then
                _value = LTrim(_value)

                Dim lline As New clsLanguageLine(_label, _value)

                Return lline
            End If

            Return Nothing
        End Function
    End Class

    Public Shared Function GetValue(ByVal label As String, ByVal defaultValue As String) As String
        If IsNothing(cLang) OrElse IsNothing(cLang.colLines) Then Return defaultValue

        ' This is a linear scan, so if a label appears more than once, the first matching line in
        ' the file wins.
        For Each l As clsLanguageLine In cLang.colLines
            If l.Label = label Then
                Return l.Value
            End If
        Next
        Return defaultValue
    End Function
End Class
