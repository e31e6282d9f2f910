<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InfoBox
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InfoBox))
        Me.ListBox = New DevExpress.XtraEditors.ListBoxControl()
        Me.MSGTextBox = New DevExpress.XtraEditors.MemoEdit()
        Me.OK_Button = New DevExpress.XtraEditors.SimpleButton()
        Me.PicBox = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.ListBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MSGTextBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListBox
        '
        resources.ApplyResources(Me.ListBox, "ListBox")
        Me.ListBox.Name = "ListBox"
        '
        'MSGTextBox
        '
        resources.ApplyResources(Me.MSGTextBox, "MSGTextBox")
        Me.MSGTextBox.Name = "MSGTextBox"
        '
        'OK_Button
        '
        Me.OK_Button.ImageOptions.Image = My.Resources.Resources.save_share
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        Me.OK_Button.Name = "OK_Button"
        '
        'PicBox
        '
        Me.PicBox.EditValue = My.Resources.Resources.Info
        resources.ApplyResources(Me.PicBox, "PicBox")
        Me.PicBox.Name = "PicBox"
        Me.PicBox.Properties.Appearance.BackColor = CType(resources.GetObject("PicBox.Properties.Appearance.BackColor"), System.Drawing.Color)
        Me.PicBox.Properties.Appearance.Options.UseBackColor = True
        Me.PicBox.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.PicBox.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        '
        'InfoBox
        '
        Me.Appearance.Options.UseFont = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PicBox)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.MSGTextBox)
        Me.Controls.Add(Me.ListBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InfoBox"
        Me.ShowInTaskbar = False
        CType(Me.ListBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MSGTextBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ListBox As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents MSGTextBox As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents OK_Button As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PicBox As DevExpress.XtraEditors.PictureEdit
End Class
