Imports System.IO
Imports Microsoft.Win32
Namespace GALTATIAUtils
   '*********************************************************************************
   ' Class Name :GALTATIA
   ' Description	: The program's registry names and its registry and log utilities
   '*********************************************************************************
   Public Class GALTATIA
      'The program's key under HKEY_CURRENT_USER
      Public Const OCADCATID As String = "Software\GALTATIA"
      'The log switch: "on" in any casing turns the log file on
      Public Const OCSLLOGFILE As String = "LogFile"
      'The library folder of the LayerMaker
      Public Const GALTATIALibraryDirName As String = "LibraryDIR"

      '*********************************************************************************
      ' Class Name :EVTEREXUtils
      ' Description	: Reads and writes the current user's registry and the log file
      '*********************************************************************************
      Public Class EVTEREXUtils

         '*********************************************************************************
         ' Function Name :CheckHKCURegKeyExists
         ' Description	: True when the value exists under HKEY_CURRENT_USER\strKey
         '*********************************************************************************
         Public Function CheckHKCURegKeyExists(ByVal strKey As String, ByVal strValueName As String) As Boolean
            Using RegKey As RegistryKey = Registry.CurrentUser.OpenSubKey(strKey)
               Return RegKey IsNot Nothing AndAlso RegKey.GetValue(strValueName) IsNot Nothing
            End Using
         End Function

         '*********************************************************************************
         ' Function Name :ReadHKCUReg
         ' Description	: Reads a value under HKEY_CURRENT_USER\strKey, or strDefault when absent
         '*********************************************************************************
         Public Function ReadHKCUReg(ByVal strKey As String, ByVal strValueName As String, ByVal strDefault As String) As String
            Using RegKey As RegistryKey = Registry.CurrentUser.OpenSubKey(strKey)
               If (RegKey Is Nothing) Then
                  Return strDefault
               End If
               Return CStr(RegKey.GetValue(strValueName, strDefault))
            End Using
         End Function

         '*********************************************************************************
         ' Function Name :SortHKCURegKey
         ' Description	: Sets a value under HKEY_CURRENT_USER\strKey, creating the key if needed
         '*********************************************************************************
         Public Sub SortHKCURegKey(ByVal strKey As String, ByVal strValueName As String, ByVal objValue As Object, ByVal ValueKind As RegistryValueKind)
            Using RegKey As RegistryKey = Registry.CurrentUser.CreateSubKey(strKey)
               RegKey.SetValue(strValueName, objValue, ValueKind)
            End Using
         End Sub

         '*********************************************************************************
         ' Function Name :WriteLogFile
         ' Description	: Appends the error to the log file in the executable's folder
         '*********************************************************************************
         Public Sub WriteLogFile(ByVal ex As Exception, ByVal strProcedure As String)
            File.AppendAllText(Path.Combine(System.Windows.Forms.Application.StartupPath, "GALTATIA.log"),
                               DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") + vbTab + strProcedure + vbTab + ex.Message + vbCrLf)
         End Sub
      End Class
   End Class
End Namespace
