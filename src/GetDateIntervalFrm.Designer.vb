<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GetDateIntervalFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GetDateIntervalFrm))
        Me.SeccondLbl = New System.Windows.Forms.Label()
        Me.FirstLbl = New System.Windows.Forms.Label()
        Me.DateLbl = New System.Windows.Forms.Label()
        Me.FormCustomiser1 = New PelvaVel.FormCustomiser(Me.components)
        Me.FirstDateBox = New PelvaVel.DateBoxPro()
        Me.DateBox = New PelvaVel.DateBoxPro()
        Me.SeccondDateBox = New PelvaVel.DateBoxPro()
        Me.OkBtn = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelBtn = New DevExpress.XtraEditors.SimpleButton()
        Me.FormAssistant1 = New DevExpress.XtraBars.FormAssistant()
        Me.SuspendLayout()
        '
        'SeccondLbl
        '
        resources.ApplyResources(Me.SeccondLbl, "SeccondLbl")
        Me.SeccondLbl.BackColor = System.Drawing.Color.Transparent
        Me.SeccondLbl.Name = "SeccondLbl"
        '
        'FirstLbl
        '
        resources.ApplyResources(Me.FirstLbl, "FirstLbl")
        Me.FirstLbl.BackColor = System.Drawing.Color.Transparent
        Me.FirstLbl.Name = "FirstLbl"
        '
        'DateLbl
        '
        resources.ApplyResources(Me.DateLbl, "DateLbl")
        Me.DateLbl.BackColor = System.Drawing.Color.Transparent
        Me.DateLbl.Name = "DateLbl"
        '
        'FormCustomiser1
        '
        Me.FormCustomiser1.MainForm = Me
        '
        'FirstDateBox
        '
        Me.FirstDateBox.DateBoxType = PelvaVel.DateBoxPro.DateType.Shamsi
        Me.FirstDateBox.Editable = True
        Me.FirstDateBox.EditValue = "1397/01/29"
        resources.ApplyResources(Me.FirstDateBox, "FirstDateBox")
        Me.FirstDateBox.MiladiDate = New Date(2018, 4, 18, 0, 0, 0, 0)
        Me.FirstDateBox.Name = "FirstDateBox"
        Me.FirstDateBox.ShamsiDate = "1397/01/29"
        '
        'DateBox
        '
        Me.DateBox.DateBoxType = PelvaVel.DateBoxPro.DateType.Shamsi
        Me.DateBox.Editable = True
        Me.DateBox.EditValue = "1397/01/29"
        resources.ApplyResources(Me.DateBox, "DateBox")
        Me.DateBox.MiladiDate = New Date(2018, 4, 18, 0, 0, 0, 0)
        Me.DateBox.Name = "DateBox"
        Me.DateBox.ShamsiDate = "1397/01/29"
        '
        'SeccondDateBox
        '
        Me.SeccondDateBox.DateBoxType = PelvaVel.DateBoxPro.DateType.Shamsi
        Me.SeccondDateBox.Editable = True
        Me.SeccondDateBox.EditValue = "1397/01/29"
        resources.ApplyResources(Me.SeccondDateBox, "SeccondDateBox")
        Me.SeccondDateBox.MiladiDate = New Date(2018, 4, 18, 0, 0, 0, 0)
        Me.SeccondDateBox.Name = "SeccondDateBox"
        Me.SeccondDateBox.ShamsiDate = "1397/01/29"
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
        'GetDateIntervalFrm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.OkBtn)
        Me.Controls.Add(Me.SeccondDateBox)
        Me.Controls.Add(Me.DateBox)
        Me.Controls.Add(Me.FirstDateBox)
        Me.Controls.Add(Me.SeccondLbl)
        Me.Controls.Add(Me.DateLbl)
        Me.Controls.Add(Me.FirstLbl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GetDateIntervalFrm"
        Me.ShowIcon = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SeccondLbl As Label
    Friend WithEvents FirstLbl As Label
    Friend WithEvents DateLbl As Label
    Friend WithEvents FormCustomiser1 As FormCustomiser
    Friend WithEvents SeccondDateBox As DateBoxPro
    Friend WithEvents DateBox As DateBoxPro
    Friend WithEvents FirstDateBox As DateBoxPro
    Friend WithEvents CancelBtn As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents OkBtn As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents FormAssistant1 As DevExpress.XtraBars.FormAssistant
End Class
