Namespace MiteTra
   <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
   Partial Class FormGALTATIA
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
         Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormGALTATIA))
         Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
         CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
         Me.SuspendLayout()
         '
         'LogoPictureBox
         '
         Me.LogoPictureBox.Image = Global.Support.LayoutResources.OCADLOGO_FormA
         Me.LogoPictureBox.Location = New System.Drawing.Point(0, -7)
         Me.LogoPictureBox.Margin = New System.Windows.Forms.Padding(4)
         Me.LogoPictureBox.Name = "PictureBox1"
         Me.LogoPictureBox.Size = New System.Drawing.Size(519, 102)
         Me.LogoPictureBox.TabIndex = 0
         Me.LogoPictureBox.TabStop = False
         '
         'FormGALTATIA
         '
         Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
         Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
         Me.ClientSize = New System.Drawing.Size(519, 95)
         Me.Controls.Add(Me.LogoPictureBox)
         Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
         Me.Margin = New System.Windows.Forms.Padding(4)
         Me.Name = "FormGALTATIA"
         Me.Text = "FormGALTATIA"
         CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
         Me.ResumeLayout(False)

      End Sub
      Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
   End Class
End Namespace
