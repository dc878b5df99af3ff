''' <summary>
''' Provides case-insensitive string helpers for reading tag-delimited text. TagFind reports whether
''' a tag occurs. TagExtract returns the text between the first opening tag and its closing tag and
''' cuts that pair out of the caller's string, so repeated calls consume successive entries.
''' </summary>
Module XMLDoc
    Public Function TagExtract(ByVal Tag As String, ByRef Source As String) As String
        Dim ReturnMe As String
        Dim EndPos As Integer
        Dim Length As Integer
        Dim ClosingTag As String
        Dim StartPos As Integer
        Dim CutSection As Integer
        If Source = "" Or Tag = "" Then
            Exit Function
        End If
        ' The closing tag is the opening tag with "/" inserted after its first character, so
        ' "<PROTECT>" gives "</PROTECT>".
        ClosingTag = "</" & Mid(Tag, 2)
        StartPos = InStr(1, Source, Tag, CompareMethod.Text)
        If StartPos <> 0 Then
            StartPos = StartPos + Len(Tag)
            EndPos = InStr(StartPos, Source, ClosingTag, CompareMethod.Text)
            ' An unclosed pair runs to the end of Source.
            If EndPos = 0 Then EndPos = Len(Source) + 1
            ' For Source "<PROTECT>idle</PROTECT>x": StartPos 1 becomes 10, EndPos is 14, Length 4
            ' returns "idle", and CutSection 24 leaves Source as "x".
            Length = EndPos - StartPos
            CutSection = EndPos + Len(ClosingTag)
            ReturnMe = Mid(Source, StartPos, Length)
            Source = Mid(Source, 1, StartPos - 1 - Len(Tag)) & Mid(Source, CutSection)
        End If
        Return ReturnMe
    End Function
    Public Function StandardizeTF(ByVal Source As String) As String
        ' Any occurrence counts, so "Off" gives "False" but "None" gives "True" because it
        ' contains "on".
        If InStr(1, Source, "True", CompareMethod.Text) <> 0 Or InStr(1, Source, "On", CompareMethod.Text) <> 0 Or InStr(1, Source, "1", CompareMethod.Text) <> 0 Or InStr(1, Source, "Yes", CompareMethod.Text) <> 0 Or InStr(1, Source, "Checked", CompareMethod.Text) <> 0 Then
            Return "True"
        Else
            Return "False"
        End If
    End Function
    Public Function TagFind(ByVal Tag As String, ByVal Source As String) As Boolean
        If Source = "" Or Tag = "" Then
            Return False
        End If
        If InStr(1, Source, Tag, CompareMethod.Text) <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function PrepareBuffer(ByRef Buffer As String) As String
        Buffer = Replace(Buffer, vbTab, "")
        Return Buffer
    End Function
End Module
