Imports System.Windows.Forms
Imports System.IO
Namespace GALTATIALayerMakerFrms
   '*********************************************************************************
   ' Class Name :LayerCreate
   ' Description	: The LayerMaker form, which creates layers into the library file
   '               Layers.txt (one layer name to a line) in the folder LibraryDIR
   '*********************************************************************************
   Public Class LayerCreate
      'The title of the LayerMaker form
      Public Shared ApplicationName As String = ""
      Dim gLibraryFile As String

      '*********************************************************************************
      ' Function Name :SetupLayerCreator()
      ' Description	: Shows the LayerMaker form with the library's layers; False when
      '               LibraryDIR is absent or its folder does not exist
      '*********************************************************************************
      Public Shared Function SetupLayerCreator() As Boolean
         Dim EVTEREX As New GALTATIAUtils.GALTATIA.EVTEREXUtils
         Dim LibraryDir As String = EVTEREX.ReadHKCUReg(GALTATIAUtils.GALTATIA.OCADCATID, GALTATIAUtils.GALTATIA.GALTATIALibraryDirName, "")
         If (LibraryDir = "" OrElse Not Directory.Exists(LibraryDir)) Then
            Return False
         End If
         Dim frmLayerCreate As New LayerCreate
         frmLayerCreate.Text = ApplicationName
         frmLayerCreate.gLibraryFile = Path.Combine(LibraryDir, "Layers.txt")
         If (File.Exists(frmLayerCreate.gLibraryFile)) Then
            frmLayerCreate.LayerListBox.Items.AddRange(File.ReadAllLines(frmLayerCreate.gLibraryFile))
         End If
         frmLayerCreate.Show()
         Return True
      End Function

      '*********************************************************************************
      ' Function Name :LayerCreatorConfig()
      ' Description	: Lets the user choose the library folder and writes it as LibraryDIR;
      '               False when the user cancels
      '*********************************************************************************
      Public Shared Function LayerCreatorConfig() As Boolean
         Dim EVTEREX As New GALTATIAUtils.GALTATIA.EVTEREXUtils
         Using FolderDialog As New FolderBrowserDialog
            FolderDialog.SelectedPath = EVTEREX.ReadHKCUReg(GALTATIAUtils.GALTATIA.OCADCATID, GALTATIAUtils.GALTATIA.GALTATIALibraryDirName, "")
            If (FolderDialog.ShowDialog() <> DialogResult.OK) Then
               Return False
            End If
            EVTEREX.SortHKCURegKey(GALTATIAUtils.GALTATIA.OCADCATID, GALTATIAUtils.GALTATIA.GALTATIALibraryDirName, FolderDialog.SelectedPath, Microsoft.Win32.RegistryValueKind.String)
         End Using
         Return True
      End Function

      '*********************************************************************************
      ' Function Name :CreateLayer
      ' Description	: Adds the layer to the list and the library file; returns why it
      '               was refused, or "" when it was created
      '*********************************************************************************
      Friend Function CreateLayer(ByVal strLayerName As String) As String
         If (strLayerName = "") Then
            Return "Please enter a layer name."
         End If
         If (LayerListBox.Items.Contains(strLayerName)) Then
            Return "Layer " + strLayerName + " already exists."
         End If
         File.AppendAllText(gLibraryFile, strLayerName + Environment.NewLine)
         LayerListBox.Items.Add(strLayerName)
         Return ""
      End Function

      Private Sub CreateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateButton.Click
         Dim strMessage As String = CreateLayer(LayerNameTextBox.Text)
         If (strMessage <> "") Then
            MsgBox(strMessage, Microsoft.VisualBasic.MsgBoxStyle.Exclamation, ApplicationName)
         Else
            LayerNameTextBox.Clear()
         End If
      End Sub
   End Class
End Namespace
