Namespace GALTATIALayerMakerFrms
   <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
   Partial Class LayerCreate
      Inherits System.Windows.Forms.Form

      '*********************************************************************************
      ' Procedure:	Dispose(ByVal disposing As Boolean)
      '
      ' Description:	Clean up any resources being used.
      '
      '*********************************************************************************
      <System.Diagnostics.DebuggerNonUserCode()> _
      Protected Overrides Sub Dispose(ByVal disposing As Boolean)
         Try
            If disposing AndAlso components IsNot Nothing Then
               components.Dispose()
            End If
         Finally
            MyBase.Dispose(disposing)
         End Try
      End Sub

      'Required by the Windows Form Designer
      Private components As System.ComponentModel.IContainer

      '*********************************************************************************
      ' Procedure:	InitializeComponent()
      '
      ' Description:	Required method for Designer support - do not modify
      '               the contents of this method with the code editor.
      '
      '*********************************************************************************
      <System.Diagnostics.DebuggerStepThrough()> _
      Private Sub InitializeComponent()
         Me.LayerListBox = New System.Windows.Forms.ListBox()
         Me.LayerNameTextBox = New System.Windows.Forms.TextBox()
         Me.CreateButton = New System.Windows.Forms.Button()
         Me.SuspendLayout()
         '
         'LayerListBox
         '
         Me.LayerListBox.Location = New System.Drawing.Point(12, 12)
         Me.LayerListBox.Name = "LayerListBox"
         Me.LayerListBox.Size = New System.Drawing.Size(260, 199)
         Me.LayerListBox.TabIndex = 2
         '
         'LayerNameTextBox
         '
         Me.LayerNameTextBox.Location = New System.Drawing.Point(12, 223)
         Me.LayerNameTextBox.Name = "LayerNameTextBox"
         Me.LayerNameTextBox.Size = New System.Drawing.Size(179, 20)
         Me.LayerNameTextBox.TabIndex = 0
         '
         'CreateButton
         '
         Me.CreateButton.Location = New System.Drawing.Point(197, 221)
         Me.CreateButton.Name = "CreateButton"
         Me.CreateButton.Size = New System.Drawing.Size(75, 23)
         Me.CreateButton.TabIndex = 1
         Me.CreateButton.Text = "Create"
         '
         'LayerCreate
         '
         Me.AcceptButton = Me.CreateButton
         Me.ClientSize = New System.Drawing.Size(284, 256)
         Me.Controls.Add(Me.LayerListBox)
         Me.Controls.Add(Me.LayerNameTextBox)
         Me.Controls.Add(Me.CreateButton)
         Me.Name = "LayerCreate"
         Me.ResumeLayout(False)
         Me.PerformLayout()

      End Sub
      Friend WithEvents LayerListBox As System.Windows.Forms.ListBox
      Friend WithEvents LayerNameTextBox As System.Windows.Forms.TextBox
      Friend WithEvents CreateButton As System.Windows.Forms.Button
   End Class
End Namespace
