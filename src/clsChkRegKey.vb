' Switches the current user's Run registry entry for this program on or off and reads it back.
' mPrSetKey writes the executable path to that value or deletes it. mPraChkKey compares the stored
' value with the running executable path and records the result as 1 or 0 under SystemLoad in
' config.ini beside the executable.
Imports Microsoft.Win32

Public Class clsChkRegKey
    ''' <summary>
    ''' Returns True only when the value was written. Removing it, present or not, returns False,
    ''' and so does any exception, such as a missing key, so False does not tell removal from
    ''' failure.
    ''' </summary>
    Public Shared Function mPrSetKey(ByVal aObjKeyValue As Object) As Boolean
        Dim LocalRegistryKey As RegistryKey

        Try
            ' Any argument equal to True writes the entry; every other value removes it.
            If aObjKeyValue = True Then
                ' 写入注册表开机运行
                LocalRegistryKey = Registry.CurrentUser.OpenSubKey(clsCnsts.CONST_RUN_AT_STARTUP_KEY, True)
                LocalRegistryKey.SetValue(clsCnsts.CONST_RUN_AT_STARTUP_SUB_KEY, Application.ExecutablePath)
                LocalRegistryKey.Close()
                Return True
            Else
                ' 删除注册表开机运行
                LocalRegistryKey = Registry.CurrentUser.OpenSubKey(clsCnsts.CONST_RUN_AT_STARTUP_KEY, True)
                ' With False, DeleteValue stays silent when the value is absent.
                LocalRegistryKey.DeleteValue(clsCnsts.CONST_RUN_AT_STARTUP_SUB_KEY, False)
                LocalRegistryKey.Close()
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    Public Shared Function mPraChkKey() As Boolean
        Dim LocalRegistryKey As RegistryKey

        LocalRegistryKey = Registry.CurrentUser.OpenSubKey(clsCnsts.CONST_RUN_AT_STARTUP_KEY, False)
        ' Exact path match only, so a moved executable reads as not registered; a missing value
        ' comes back as Nothing and also gives False. Exceptions here are not caught.
        If LocalRegistryKey.GetValue(clsCnsts.CONST_RUN_AT_STARTUP_SUB_KEY) = Application.ExecutablePath Then
            ' 写入配置文件
            clsConfigFile.mFnWriteValue(clsCnsts.CONST_CONFIG_INFO, _
                                        clsCnsts.CONST_CONFIG_SYSTEMLOAD, _
                                        clsCnsts.CONST_TRUE_VALUE, _
                                        Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)
            LocalRegistryKey.Close()
            Return True
        Else
            ' 写入配置文件
            clsConfigFile.mFnWriteValue(clsCnsts.CONST_CONFIG_INFO, _
                                        clsCnsts.CONST_CONFIG_SYSTEMLOAD, _
                                        clsCnsts.CONST_FALSE_VALUE, _
                                        Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)
            LocalRegistryKey.Close()
            Return False
        End If
    End Function
End Class
