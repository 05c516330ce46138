' Stand-in for the INI profile functions of the Windows DLL kernel32, GetPrivateProfileString and
' WritePrivateProfileString, which this machine does not have. clsConfigFile calls them by these
' names; they do the real work on the INI file, with section and key names matched without regard
' to case, and paths given with "\" separators.
Imports System.IO

Module Kernel32

    ''' <summary>
    ''' Puts the value of the key, or lpDefault where the file, the section or the key is missing,
    ''' into the caller's buffer as the Windows call does: at most nSize - 1 characters, then a
    ''' null, the rest of the buffer left as it was. Returns the number of characters put.
    ''' </summary>
    Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim lObjLines As List(Of String) = mFnReadLines(lpFileName)
        Dim lIntLine As Integer = mFnFindKey(lObjLines, lpApplicationName, lpKeyName)
        Dim lStrValue As String = lpDefault

        If lIntLine >= 0 Then lStrValue = lObjLines(lIntLine).Substring(lObjLines(lIntLine).IndexOf("="c) + 1).Trim
        If lStrValue.Length > nSize - 1 Then lStrValue = lStrValue.Substring(0, nSize - 1)
        lpReturnedString = lStrValue & Chr(0) & Mid(lpReturnedString, lStrValue.Length + 2)
        Return lStrValue.Length
    End Function

    ''' <summary>
    ''' Creates the file, the section and the key as needed, or replaces the key's value, keeping
    ''' the rest of the file. Returns non-zero on success.
    ''' </summary>
    Public Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Dim lObjLines As List(Of String) = mFnReadLines(lpFileName)
        Dim lIntLine As Integer = mFnFindKey(lObjLines, lpApplicationName, lpKeyName)
        Dim lIntStart As Integer
        Dim lIntEnd As Integer = mFnFindSection(lObjLines, lpApplicationName, lIntStart)

        Try
            If lIntLine >= 0 Then
                lObjLines(lIntLine) = lpKeyName & "=" & lpString
            ElseIf lIntStart >= 0 Then
                ' A new key goes after the section's last line that is not blank.
                Do While lIntEnd > lIntStart AndAlso lObjLines(lIntEnd - 1).Trim = ""
                    lIntEnd -= 1
                Loop
                lObjLines.Insert(lIntEnd, lpKeyName & "=" & lpString)
            Else
                lObjLines.Add("[" & lpApplicationName & "]")
                lObjLines.Add(lpKeyName & "=" & lpString)
            End If
            File.WriteAllLines(mFnPath(lpFileName), lObjLines)
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Private Function mFnPath(ByVal aStrFileName As String) As String
        Return aStrFileName.Replace("\"c, Path.DirectorySeparatorChar)
    End Function

    Private Function mFnReadLines(ByVal aStrFileName As String) As List(Of String)
        If File.Exists(mFnPath(aStrFileName)) Then Return New List(Of String)(File.ReadAllLines(mFnPath(aStrFileName)))
        Return New List(Of String)
    End Function

    ''' <summary>
    ''' Returns the line where [aStrSection] ends, and sets aIntStart to the line after its header,
    ''' or to -1 where the section is missing.
    ''' </summary>
    Private Function mFnFindSection(ByVal aObjLines As List(Of String), ByVal aStrSection As String, ByRef aIntStart As Integer) As Integer
        aIntStart = -1
        For lIntLine As Integer = 0 To aObjLines.Count - 1
            Dim lStrLine As String = aObjLines(lIntLine).Trim
            If lStrLine.StartsWith("[") Then
                If aIntStart >= 0 Then Return lIntLine
                If String.Equals(lStrLine.Trim("["c, "]"c).Trim, aStrSection, StringComparison.OrdinalIgnoreCase) Then aIntStart = lIntLine + 1
            End If
        Next
        Return aObjLines.Count
    End Function

    ''' <summary>
    ''' Returns the line of aStrKey in [aStrSection], or -1.
    ''' </summary>
    Private Function mFnFindKey(ByVal aObjLines As List(Of String), ByVal aStrSection As String, ByVal aStrKey As String) As Integer
        Dim lIntStart As Integer
        Dim lIntEnd As Integer = mFnFindSection(aObjLines, aStrSection, lIntStart)

        If lIntStart < 0 Then Return -1
        For lIntLine As Integer = lIntStart To lIntEnd - 1
            Dim lIntEqual As Integer = aObjLines(lIntLine).IndexOf("="c)
            If lIntEqual > 0 AndAlso String.Equals(aObjLines(lIntLine).Substring(0, lIntEqual).Trim, aStrKey, StringComparison.OrdinalIgnoreCase) Then Return lIntLine
        Next
        Return -1
    End Function

End Module
