<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InputForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InputForm))
        Me.FormCustomiser1 = New PelvaVel.FormCustomiser()
        Me.ComboEditor = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.OkBtn = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelBtn = New DevExpress.XtraEditors.SimpleButton()
        Me.LookUpEditor = New DevExpress.XtraEditors.LookUpEdit()
        Me.NormalEditor = New DevExpress.XtraEditors.TextEdit()
        Me.FormAssistant1 = New DevExpress.XtraBars.FormAssistant()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.MsgLbl = New DevExpress.XtraEditors.LabelControl()
        Me.DateBox = New PelvaVel.DateBoxPro()
        CType(Me.ComboEditor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LookUpEditor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NormalEditor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FormCustomiser1
        '
        Me.FormCustomiser1.MainForm = Me
        '
        'ComboEditor
        '
        resources.ApplyResources(Me.ComboEditor, "ComboEditor")
        Me.ComboEditor.EnterMoveNextControl = True
        Me.ComboEditor.Name = "ComboEditor"
        Me.ComboEditor.Properties.Appearance.Options.UseTextOptions = True
        Me.ComboEditor.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ComboEditor.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.ComboEditor.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ComboEditor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("ComboEditor.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.ComboEditor.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'OkBtn
        '
        Me.OkBtn.ImageOptions.Image = My.Resources.Resources.save_share
        resources.ApplyResources(Me.OkBtn, "OkBtn")
        Me.OkBtn.Name = "OkBtn"
        '
        'CancelBtn
        '
        Me.CancelBtn.ImageOptions.Image = My.Resources.Resources._exit
        resources.ApplyResources(Me.CancelBtn, "CancelBtn")
        Me.CancelBtn.Name = "CancelBtn"
        '
        'LookUpEditor
        '
        resources.ApplyResources(Me.LookUpEditor, "LookUpEditor")
        Me.LookUpEditor.EnterMoveNextControl = True
        Me.LookUpEditor.Name = "LookUpEditor"
        Me.LookUpEditor.Properties.Appearance.Options.UseTextOptions = True
        Me.LookUpEditor.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LookUpEditor.Properties.AppearanceDropDown.Options.UseTextOptions = True
        Me.LookUpEditor.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LookUpEditor.Properties.AppearanceDropDownHeader.Options.UseTextOptions = True
        Me.LookUpEditor.Properties.AppearanceDropDownHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LookUpEditor.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.LookUpEditor.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LookUpEditor.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.LookUpEditor.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LookUpEditor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("LookUpEditor.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.LookUpEditor.Properties.NullText = resources.GetString("LookUpEditor.Properties.NullText")
        '
        'NormalEditor
        '
        resources.ApplyResources(Me.NormalEditor, "NormalEditor")
        Me.NormalEditor.EnterMoveNextControl = True
        Me.NormalEditor.Name = "NormalEditor"
        Me.NormalEditor.Properties.Mask.BeepOnError = CType(resources.GetObject("NormalEditor.Properties.Mask.BeepOnError"), Boolean)
        '
        'LayoutControl1
        '
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsView.RightToLeftMirroringApplied = True
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(20, 20)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'MsgLbl
        '
        resources.ApplyResources(Me.MsgLbl, "MsgLbl")
        Me.MsgLbl.Name = "MsgLbl"
        '
        'DateBox
        '
        Me.DateBox.DateBoxType = PelvaVel.DateBoxPro.DateType.Shamsi
        Me.DateBox.Editable = True
        Me.DateBox.EditValue = "1393/05/06"
        resources.ApplyResources(Me.DateBox, "DateBox")
        Me.DateBox.MiladiDate = New Date(2014, 7, 28, 0, 0, 0, 0)
        Me.DateBox.Name = "DateBox"
        Me.DateBox.ShamsiDate = "1393/05/06"
        '
        'InputForm
        '
        Me.Appearance.Options.UseFont = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DateBox)
        Me.Controls.Add(Me.MsgLbl)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.OkBtn)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.LookUpEditor)
        Me.Controls.Add(Me.ComboEditor)
        Me.Controls.Add(Me.NormalEditor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InputForm"
        Me.ShowInTaskbar = False
        Me.TopMost = True
        CType(Me.ComboEditor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LookUpEditor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NormalEditor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FormCustomiser1 As PelvaVel.FormCustomiser
    Friend WithEvents NormalEditor As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ComboEditor As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents CancelBtn As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents OkBtn As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents FormAssistant1 As DevExpress.XtraBars.FormAssistant
    Public WithEvents LookUpEditor As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents MsgLbl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DateBox As PelvaVel.DateBoxPro
End Class
