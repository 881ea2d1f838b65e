''' <summary>
''' Reads and writes the program's values under Software\&lt;application&gt; in the current user's
''' hive, or the machine's when blnMachine is True.
''' </summary>
Public Class edtRegistryD

    Private Function mfnc_strKeyName(ByVal blnMachine As Boolean, ByVal strApplication As String) As String
        If blnMachine Then
            Return Registry.LocalMachine.Name & "\Software\" & strApplication
        End If
        Return Registry.CurrentUser.Name & "\Software\" & strApplication
    End Function

    ''' <summary>
    ''' The saved value, or "" when none is saved.
    ''' </summary>
    Public Function gfnc_strRegistry(ByVal strApplication As String, ByVal strName As String, ByVal blnMachine As Boolean) As String
        Return CStr(If(Registry.GetValue(mfnc_strKeyName(blnMachine, strApplication), strName, ""), ""))
    End Function

    Public Function gfnc_blnSetRegistry(ByVal strApplication As String, ByVal strName As String, ByVal strValue As String, ByVal blnMachine As Boolean) As Boolean
        Try
            Registry.SetValue(mfnc_strKeyName(blnMachine, strApplication), strName, strValue)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
