Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.IO
Namespace MiteTra
   '*********************************************************************************
   ' Class Name :FormGALTATIA
   ' Description	: Startup form that sets up the LayerMaker
   '*********************************************************************************
   Public Class FormGALTATIA
      Dim gSoftwareID As String = My.Application.Info.AssemblyName
      ''' <summary>
      ''' Runs as a field initializer, before the constructor body and InitializeComponent, so the
      ''' log setting is read once per form and fixed for its lifetime.
      ''' </summary>
      Dim gLogFileWrite As Boolean = CheckLog()
      '*********************************************************************************
      ' Function Name :New
      ' Description	: Initializes a new instance of the FormGALTATIA class.
      '*********************************************************************************
      Public Sub New()

         ' This call is required by the Windows Form Designer.
         InitializeComponent()

      End Sub

      '*********************************************************************************
      ' Function Name :CheckLog()
      ' Description	: Checks whether log file writing is switched on
      '*********************************************************************************
      Private Function CheckLog() As Boolean
         Dim EVTEREX As New GALTATIAUtils.GALTATIA.EVTEREXUtils
         Dim strLogFileWrite As String = "OFF"
         Try
            strLogFileWrite = "OFF"
            If (EVTEREX.CheckHKCURegKeyExists(GALTATIAUtils.GALTATIA.OCADCATID, GALTATIAUtils.GALTATIA.OCSLLOGFILE)) Then
               strLogFileWrite = EVTEREX.ReadHKCUReg(GALTATIAUtils.GALTATIA.OCADCATID, GALTATIAUtils.GALTATIA.OCSLLOGFILE, strLogFileWrite)
            End If
            ' Any casing of "on" turns logging on; a missing key or any other value leaves the
            ' default "OFF" and returns False.
            If (strLogFileWrite.ToLower = "on") Then
               Return True
            Else
               Return False
            End If
         Catch ex As Exception
            ' Logs without checking the setting, because gLogFileWrite is not yet assigned while
            ' this runs.
            EVTEREX.WriteLogFile(ex, "CheckLog")
            Return False
         End Try
      End Function

      '*********************************************************************************
      ' Function Name :FormGALTATIA_Load
      ' Description	: Sets up the LayerMaker when the form loads.
      '*********************************************************************************
      Private Sub FormGALTATIA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
         Me.Text = My.Application.Info.ProductName
         Dim EVTEREX As New GALTATIAUtils.GALTATIA.EVTEREXUtils

         Dim RegDir As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath)
         Dim strLibraryDir As String = ""
         Try
            'Check if LibraryDIR registry key is present
            If (Not (EVTEREX.CheckHKCURegKeyExists(GALTATIAUtils.GALTATIA.OCADCATID, GALTATIAUtils.GALTATIA.GALTATIALibraryDirName))) Then
               'Create the registry key LibraryDIR in the registry if not is not already created and set
               'it to the current directory of this application
               strLibraryDir = RegDir
               ' The executable's folder is written only when the value is absent, so an existing
               ' value is never replaced, even if the program has moved.
               EVTEREX.SortHKCURegKey(GALTATIAUtils.GALTATIA.OCADCATID, GALTATIAUtils.GALTATIA.GALTATIALibraryDirName, strLibraryDir, Microsoft.Win32.RegistryValueKind.String)
            Else
               strLibraryDir = EVTEREX.ReadHKCUReg(GALTATIAUtils.GALTATIA.OCADCATID, GALTATIAUtils.GALTATIA.GALTATIALibraryDirName, strLibraryDir)
            End If
         Catch ex As Exception
            ' A registry failure is swallowed so the layer setup below still runs.
            If (gLogFileWrite) Then
               EVTEREX.WriteLogFile(ex, "Load")
            End If
         End Try
         Try
            'SetupLayerCreator
            GALTATIALayerMakerFrms.LayerCreate.ApplicationName = My.Application.Info.AssemblyName
            If Not GALTATIALayerMakerFrms.LayerCreate.SetupLayerCreator() Then
               Dim retval As Microsoft.VisualBasic.MsgBoxResult = MsgBox("Problem Setting Up LayerMaker Form" + vbCrLf + "Would you Like to run the Config?", Microsoft.VisualBasic.MsgBoxStyle.YesNo, "")
               If (retval = Microsoft.VisualBasic.MsgBoxResult.Yes) Then
                  GALTATIALayerMakerFrms.LayerCreate.LayerCreatorConfig()
               End If
            End If
            ' Closes whether setup succeeded, failed or the config was run; an exception above
            ' skips this: with logging off it is shown and the form closes, else the form stays open.
            Me.Close()
         Catch ex As Exception
            If (gLogFileWrite) Then
               EVTEREX.WriteLogFile(ex, "Load")
            Else
               MsgBox(ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Critical, "")
               Me.Close()
            End If
         End Try
      End Sub
   End Class
End Namespace
