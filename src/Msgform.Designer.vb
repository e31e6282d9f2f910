<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Msgform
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Msgform))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.B3Btn = New DevExpress.XtraEditors.SimpleButton()
        Me.B2Btn = New DevExpress.XtraEditors.SimpleButton()
        Me.B1Btn = New DevExpress.XtraEditors.SimpleButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MSGTextBox = New DevExpress.XtraEditors.MemoEdit()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.PictureEdit = New DevExpress.XtraEditors.PictureEdit()
        Me.SendBTN = New DevExpress.XtraEditors.SimpleButton()
        Me.AdvancePanel = New DevExpress.XtraEditors.GroupControl()
        Me.EXTBox = New DevExpress.XtraEditors.MemoEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SendBTNLayout = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CommentLayout = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ImageLayout = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.MSGTextBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.PictureEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdvancePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AdvancePanel.SuspendLayout()
        CType(Me.EXTBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SendBTNLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommentLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.B3Btn, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.B2Btn, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.B1Btn, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'B3Btn
        '
        resources.ApplyResources(Me.B3Btn, "B3Btn")
        Me.B3Btn.Name = "B3Btn"
        '
        'B2Btn
        '
        resources.ApplyResources(Me.B2Btn, "B2Btn")
        Me.B2Btn.Name = "B2Btn"
        '
        'B1Btn
        '
        resources.ApplyResources(Me.B1Btn, "B1Btn")
        Me.B1Btn.Name = "B1Btn"
        '
        'MSGTextBox
        '
        resources.ApplyResources(Me.MSGTextBox, "MSGTextBox")
        Me.MSGTextBox.Name = "MSGTextBox"
        Me.MSGTextBox.Properties.AllowFocused = False
        Me.MSGTextBox.Properties.AllowMouseWheel = False
        Me.MSGTextBox.StyleController = Me.LayoutControl1
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.PictureEdit)
        Me.LayoutControl1.Controls.Add(Me.TableLayoutPanel1)
        Me.LayoutControl1.Controls.Add(Me.SendBTN)
        Me.LayoutControl1.Controls.Add(Me.MSGTextBox)
        Me.LayoutControl1.Controls.Add(Me.AdvancePanel)
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(809, 99, 812, 500)
        Me.LayoutControl1.OptionsFocus.EnableAutoTabOrder = False
        Me.LayoutControl1.OptionsView.RightToLeftMirroringApplied = True
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'PictureEdit
        '
        resources.ApplyResources(Me.PictureEdit, "PictureEdit")
        Me.PictureEdit.Name = "PictureEdit"
        Me.PictureEdit.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.PictureEdit.StyleController = Me.LayoutControl1
        '
        'SendBTN
        '
        Me.SendBTN.ImageOptions.Image = CType(resources.GetObject("SendBTN.ImageOptions.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.SendBTN, "SendBTN")
        Me.SendBTN.Name = "SendBTN"
        Me.SendBTN.StyleController = Me.LayoutControl1
        '
        'AdvancePanel
        '
        Me.AdvancePanel.Controls.Add(Me.EXTBox)
        resources.ApplyResources(Me.AdvancePanel, "AdvancePanel")
        Me.AdvancePanel.Name = "AdvancePanel"
        '
        'EXTBox
        '
        resources.ApplyResources(Me.EXTBox, "EXTBox")
        Me.EXTBox.Name = "EXTBox"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.SendBTNLayout, Me.LayoutControlItem5, Me.CommentLayout, Me.ImageLayout})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(403, 331)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.MSGTextBox
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(104, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(279, 121)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'SendBTNLayout
        '
        Me.SendBTNLayout.Control = Me.SendBTN
        resources.ApplyResources(Me.SendBTNLayout, "SendBTNLayout")
        Me.SendBTNLayout.Location = New System.Drawing.Point(0, 79)
        Me.SendBTNLayout.Name = "SendBTNLayout"
        Me.SendBTNLayout.Size = New System.Drawing.Size(104, 42)
        Me.SendBTNLayout.TextSize = New System.Drawing.Size(0, 0)
        Me.SendBTNLayout.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.TableLayoutPanel1
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 248)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(0, 63)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(104, 63)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(383, 63)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'CommentLayout
        '
        Me.CommentLayout.Control = Me.AdvancePanel
        resources.ApplyResources(Me.CommentLayout, "CommentLayout")
        Me.CommentLayout.Location = New System.Drawing.Point(0, 121)
        Me.CommentLayout.Name = "CommentLayout"
        Me.CommentLayout.Size = New System.Drawing.Size(383, 127)
        Me.CommentLayout.TextSize = New System.Drawing.Size(0, 0)
        Me.CommentLayout.TextVisible = False
        '
        'ImageLayout
        '
        Me.ImageLayout.Control = Me.PictureEdit
        Me.ImageLayout.Location = New System.Drawing.Point(0, 0)
        Me.ImageLayout.Name = "ImageLayout"
        Me.ImageLayout.Size = New System.Drawing.Size(104, 79)
        Me.ImageLayout.TextSize = New System.Drawing.Size(0, 0)
        Me.ImageLayout.TextVisible = False
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LayoutControl1)
        resources.ApplyResources(Me.PanelControl1, "PanelControl1")
        Me.PanelControl1.Name = "PanelControl1"
        '
        'Msgform
        '
        Me.Appearance.Options.UseFont = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Msgform"
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.MSGTextBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.PictureEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdvancePanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AdvancePanel.ResumeLayout(False)
        CType(Me.EXTBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SendBTNLayout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommentLayout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageLayout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents B3Btn As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents B2Btn As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents B1Btn As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents MSGTextBox As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents EXTBox As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents AdvancePanel As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SendBTN As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SendBTNLayout As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CommentLayout As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PictureEdit As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents ImageLayout As DevExpress.XtraLayout.LayoutControlItem
End Class
