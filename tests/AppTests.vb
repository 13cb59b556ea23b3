Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Xunit
Imports GALTATIALayerMakerFrms
Imports GALTATIAUtils

'The program's jobs, run as the program joins them; each test starts from an empty program key.
Public Class AppTests
   Implements IDisposable

   ''' <summary>
   ''' Each test instance gets its own random temp folder as the library, so a Layers.txt written by
   ''' one test never reaches another; Dispose deletes it recursively.
   ''' </summary>
   ReadOnly Library As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
   ReadOnly LayersFile As String = Path.Combine(Library, "Layers.txt")
   ''' <summary>
   ''' This is the same path that WriteLogFile appends to, so whether this file exists shows whether
   ''' a test wrote to the log.
   ''' </summary>
   ReadOnly LogFile As String = Path.Combine(Application.StartupPath, "GALTATIA.log")

   Public Sub New()
      ' Passing False keeps the delete quiet when the key is already absent; deleting the log next
      ' lets File.Exists show whether this test created it.
      Registry.CurrentUser.DeleteSubKeyTree(GALTATIA.OCADCATID, False)
      File.Delete(LogFile)
   End Sub

   Public Sub Dispose() Implements IDisposable.Dispose
      ' The forms are copied to a list first because disposing a form removes it from OpenForms,
      ' which would change the collection during enumeration.
      For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
         frm.Dispose()
      Next
      Directory.Delete(Library, True)
   End Sub

   Private Sub SetValue(ByVal name As String, ByVal value As String)
      Registry.CurrentUser.CreateSubKey(GALTATIA.OCADCATID).SetValue(name, value)
   End Sub

   ''' <summary>
   ''' Call this only after the key has been written, since OpenSubKey gives Nothing for an absent
   ''' key.
   ''' </summary>
   Private Function LibraryDir() As Object
      Return Registry.CurrentUser.OpenSubKey(GALTATIA.OCADCATID).GetValue(GALTATIA.GALTATIALibraryDirName)
   End Function

   Private Function LayerMaker() As LayerCreate
      ' Single fails unless exactly one LayerMaker form is open, so it also checks that setup did
      ' not open zero or two.
      Return Application.OpenForms.OfType(Of LayerCreate).Single()
   End Function

   Private Function LoadStartupForm() As MiteTra.FormGALTATIA
      Dim frm As New MiteTra.FormGALTATIA
      frm.Show()
      Return frm
   End Function

   <Fact>
   Public Sub StartMakesStartupFormWithLogoAndIcon()
      Dim app As New Global.My.MyApplication
      Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
      ' OnCreateMainForm and MainForm are not public, so reflection with NonPublic and Instance
      ' flags is needed to reach them.
      GetType(Global.My.MyApplication).GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
      Dim frm As MiteTra.FormGALTATIA = app.GetType().GetProperty("MainForm", flags).GetValue(app)
      Assert.Equal(New Drawing.Size(519, 102), frm.LogoPictureBox.Image.Size)
      Assert.Equal(Drawing.Color.White.ToArgb(), frm.Icon.ToBitmap().GetPixel(8, 8).ToArgb())
   End Sub

   <Fact>
   Public Sub LoadWritesExecutableFolderWhenLibraryDirAbsent()
      LoadStartupForm()
      Assert.Equal(Application.StartupPath, LibraryDir())
      Assert.NotNull(LayerMaker())
   End Sub

   <Fact>
   Public Sub LoadKeepsLibraryDirAndOpensLayerMakerWithItsLayers()
      SetValue(GALTATIA.GALTATIALibraryDirName, Library)
      File.WriteAllLines(LayersFile, {"Roads", "Rivers"})
      Dim frm As MiteTra.FormGALTATIA = LoadStartupForm()
      Assert.Equal(Library, LibraryDir())
      Assert.Equal({"Roads", "Rivers"}, LayerMaker().LayerListBox.Items.Cast(Of String))
      Assert.Equal("App", LayerMaker().Text)
      Assert.False(frm.Visible)
   End Sub

   <Fact>
   Public Sub SetupErrorIsLoggedWhenLogSwitchIsOnElseShownAndStartupFormCloses()
      SetValue(GALTATIA.GALTATIALibraryDirName, Library)
      ' FileShare.None keeps Layers.txt locked, so SetupLayerCreator's ReadAllLines fails and
      ' drives the error path. The timer closes any modal message box every 200 ms so the test
      ' cannot hang waiting for a click.
      Using LockedLayers As New FileStream(LayersFile, FileMode.Create, FileAccess.ReadWrite, FileShare.None), MessageCloser As New Timer With {.Interval = 200, .Enabled = True}
         AddHandler MessageCloser.Tick, Sub() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(frm) frm.Modal)?.Close()
         ' Nothing leaves the switch unset, and "off" is a value that does not turn the log on.
         ' Only the last pass, "On", sets a value that turns the log on, so the earlier passes can
         ' still assert that no log file exists.
         For Each switch As String In {Nothing, "off", "On"}
            If (switch IsNot Nothing) Then SetValue(GALTATIA.OCSLLOGFILE, switch)
            Dim frm As MiteTra.FormGALTATIA = LoadStartupForm()
            Assert.Equal(switch = "On", frm.Visible)
            Assert.Equal(switch = "On", File.Exists(LogFile))
         Next
      End Using
      ' Log fields are separated by tabs (time, procedure, message), so the tabs around Load pin
      ' the procedure name rather than text inside the message.
      Assert.Contains(vbTab + "Load" + vbTab, File.ReadAllText(LogFile))
   End Sub

   <Fact>
   Public Sub SetupFailsWhenLibraryFolderIsMissing()
      ' This points at a subfolder that is never created, so Directory.Exists fails and setup
      ' returns False before any form exists.
      SetValue(GALTATIA.GALTATIALibraryDirName, Path.Combine(Library, "moved"))
      Assert.False(LayerCreate.SetupLayerCreator())
      Assert.Empty(Application.OpenForms)
   End Sub

   Private Function SetupLayerMakerWithRoads() As LayerCreate
      SetValue(GALTATIA.GALTATIALibraryDirName, Library)
      File.WriteAllLines(LayersFile, {"Roads"})
      ' Asserting True confirms that the library folder was found before the form is fetched.
      Assert.True(LayerCreate.SetupLayerCreator())
      Return LayerMaker()
   End Function

   <Fact>
   Public Sub CreateAppendsNewLayerToLibrary()
      Dim frm As LayerCreate = SetupLayerMakerWithRoads()
      Assert.Equal("", frm.CreateLayer("Rivers"))
      Assert.Equal({"Roads", "Rivers"}, File.ReadAllLines(LayersFile))
      Assert.Contains("Rivers", frm.LayerListBox.Items.Cast(Of String))
   End Sub

   <Fact>
   Public Sub CreateRefusesEmptyOrRepeatedNameAndWritesNothing()
      Dim frm As LayerCreate = SetupLayerMakerWithRoads()
      ' A refusal returns a non-empty reason. The asserts that follow check that neither refusal
      ' touched the file or the list.
      Assert.NotEqual("", frm.CreateLayer(""))
      Assert.NotEqual("", frm.CreateLayer("Roads"))
      Assert.Equal({"Roads"}, File.ReadAllLines(LayersFile))
      Assert.Equal(1, frm.LayerListBox.Items.Count)
   End Sub
End Class
