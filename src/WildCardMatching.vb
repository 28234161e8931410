Imports System
Imports System.Runtime.Serialization

''' <summary>
''' Perform wild card match in filename.
''' usage:
'''    WildCardMatching.IsMatch() : to perform matching
'''    WildCardMatching.IsProperPattern() : to check pattern is rightly written
''' note:
'''    pattern can contain only one wild card char anywhere in pattern, otherwise the return result of
'''    IsMatch is always false;
'''    eg.
'''    	*.exe is OK
'''    	moniter*.dll is OK
''' </summary>
<serializable()> _
Public NotInheritable Class WildCardMatching
    Implements ISerializable

#Region "fields"
    ''' <summary>
    ''' Shared and writable, so changing it alters both methods for every caller.
    ''' </summary>
    Public Shared wildCard As Char = "*"c
#End Region

#Region "ctor"

#End Region

#Region "methods"

    Public Shared Function IsProperPattern(ByVal pattern As String) As Boolean
        ' Both indexes are equal only when the pattern has no asterisk (both -1) or exactly
        ' one, so zero or one wildcard passes. A null pattern throws here.
        If Not pattern.IndexOf(wildCard) = pattern.LastIndexOf(wildCard) Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' ' NOTE: pattern will remain all slahes in it,
    ''' </summary>
    ''' <param name="input">file path 
    ''' eg: c:\xx\yy\mydll.dll</param>
    ''' <param name="pattern">wildcard pattern to be matched to
    ''' eg. c:\xx\*.dll or c:\xx\yy\* </param>
    ''' <returns>True is mached else False</returns>
    Public Shared Function IsMatch(ByVal input As String, ByVal pattern As String) As Boolean
        Dim result As Boolean = False

        If Not IsProperPattern(pattern) Then
            Return result
        End If

        ' With one asterisk, Split gives prefix and suffix: "c:\xx\*.dll" yields "c:\xx\" and
        ' ".dll". A lone "*" gives two empty parts, so any input matches.
        Dim parts() As String = pattern.Split(wildCard)
        Dim wildCardPos As Integer = pattern.IndexOf(wildCard)

        If wildCardPos = -1 Then
            ' Without a wildcard only an exact, case-sensitive match counts.
            result = input.Equals(pattern)
        ElseIf wildCardPos = 0 Then
            ' pattern "*.xxx" :remove wild card: +1
            result = input.EndsWith(parts(1))
        ElseIf wildCardPos = pattern.Length - 1 Then
            ' pattern "xxx*" :remove wild card: -1
            result = input.StartsWith(parts(0))
        Else
            result = (parts(0).Length + parts(1).Length <= input.Length _
                AndAlso input.EndsWith(parts(1)) AndAlso input.StartsWith(parts(0)))
        End If

        Return result
    End Function


#End Region

#Region "Serializing"
    Private Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext) Implements System.Runtime.Serialization.ISerializable.GetObjectData
        info.AddValue("wildCard", wildCard)
    End Sub
#End Region

End Class
