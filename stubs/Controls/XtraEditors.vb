' Stand-in for the DevExpress.XtraEditors controls that the library uses. No package registry here
' serves DevExpress, so these classes are built on System.Windows.Forms and hold only the members
' that the library calls. They do the work its dialogs rest on: numeric and RegEx masks, the
' password character, the lookup list, the combo list and the message box.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.Utils
    Public Enum DefaultBoolean
        [True]
    End Enum

    Public Enum HorzAlignment
        Far
    End Enum

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseBackColor As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
    End Class

    Public Class AppearanceObject
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
        Public Property BackColor As Color

        Public Sub Assign(Source As AppearanceObject)
            BackColor = Source.BackColor
            TextOptions.HAlignment = Source.TextOptions.HAlignment
            Options.UseFont = Source.Options.UseFont
            Options.UseTextOptions = Source.Options.UseTextOptions
            Options.UseBackColor = Source.Options.UseBackColor
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        Numeric
        RegEx
    End Enum

    Public Class MaskProperties
        Public Property MaskType As MaskType
        Public Property EditMask As String = ""
        Public Property UseMaskAsDisplayFormat As Boolean
        Public Property ShowPlaceHolders As Boolean = True
        Public Property BeepOnError As Boolean
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum ButtonPredefines
        Combo
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
    End Enum

    Public Enum CameraMenuItemVisibility
        Auto
    End Enum

    Public Enum PictureSizeMode
        Zoom
    End Enum

    Public Class EditorButton
        ''' <summary>
        ''' DevExpress's EditorButton takes its Kind from this argument and draws that button. This
        ''' stub ignores Kind and keeps nothing, so a button added to a Buttons list never shows.
        ''' </summary>
        Public Sub New(Kind As ButtonPredefines)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    Public Class RepositoryItem
        Implements ISupportInitialize

        Public ReadOnly Property Appearance As New AppearanceObject

        Public Overridable Sub Assign(Item As RepositoryItem)
            Appearance.Assign(Item.Appearance)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Friend Owner As TextBox
        Public ReadOnly Property Mask As New MaskProperties
        Public Property AllowFocused As Boolean = True
        Public Property AllowMouseWheel As Boolean = True

        Public Property PasswordChar As Char
            Get
                Return Owner.PasswordChar
            End Get
            Set(value As Char)
                Owner.PasswordChar = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItem

        Friend Owner As ComboBox
        Public ReadOnly Property AppearanceFocused As New AppearanceObject
        Public ReadOnly Property Buttons As New List(Of EditorButton)

        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return Owner.Items
            End Get
        End Property

        Public Property TextEditStyle As TextEditStyles
            Get
                Return If(Owner.DropDownStyle = ComboBoxStyle.DropDownList, TextEditStyles.DisableTextEditor, TextEditStyles.Standard)
            End Get
            Set(value As TextEditStyles)
                Owner.DropDownStyle = If(value = TextEditStyles.DisableTextEditor, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The lookup's rows: DataSource lists them, DisplayMember is the text shown and ValueMember
    ''' the value that EditValue gives.
    ''' </summary>
    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItem

        Friend Owner As ComboBox
        Public ReadOnly Property AppearanceDropDown As New AppearanceObject
        Public ReadOnly Property AppearanceDropDownHeader As New AppearanceObject
        Public ReadOnly Property AppearanceFocused As New AppearanceObject
        Public ReadOnly Property AppearanceReadOnly As New AppearanceObject
        Public ReadOnly Property Buttons As New List(Of EditorButton)
        Public Property NullText As String
        Public Property DataSource As Object
        Public Property DisplayMember As String
        Public Property ValueMember As String

        ''' <summary>
        ''' In DevExpress, setting DataSource, DisplayMember or ValueMember on the repository item
        ''' binds the editor at once. In this stub those setters only store the values, and the
        ''' owning combo gets them only when Assign is called.
        ''' </summary>
        Public Overrides Sub Assign(Item As RepositoryItem)
            MyBase.Assign(Item)
            Dim Lookup = TryCast(Item, RepositoryItemLookUpEdit)
            If Lookup Is Nothing Then Return
            DisplayMember = Lookup.DisplayMember
            ValueMember = Lookup.ValueMember
            DataSource = Lookup.DataSource
            If Owner IsNot Nothing Then
                Owner.DisplayMember = DisplayMember
                Owner.ValueMember = ValueMember
                Owner.DataSource = DataSource
            End If
        End Sub
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem

        Public Property ShowCameraMenuItem As CameraMenuItemVisibility
        Public Property SizeMode As PictureSizeMode
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Class XtraForm
        Inherits Form

        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

    Public Class XtraMessageBox
        Public Shared Function Show(Text As String, Caption As String, Buttons As MessageBoxButtons, Icon As MessageBoxIcon, DefaultButton As MessageBoxDefaultButton) As DialogResult
            ' DevExpress shows its own skinned message form. This stub hands every argument
            ' straight to the Windows Forms MessageBox, so the box looks and sizes like the system
            ' one.
            Return MessageBox.Show(Text, Caption, Buttons, Icon, DefaultButton)
        End Function
    End Class

    Public Class SimpleButtonImageOptions
        Private ReadOnly Owner As Button

        Friend Sub New(Owner As Button)
            Me.Owner = Owner
        End Sub

        Public Property Image As Image
            Get
                Return Owner.Image
            End Get
            Set(value As Image)
                Owner.Image = value
            End Set
        End Property
    End Class

    Public Class SimpleButton
        Inherits Button

        Public ReadOnly Property ImageOptions As SimpleButtonImageOptions
        Public Property StyleController As Object

        Public Sub New()
            ImageOptions = New SimpleButtonImageOptions(Me)
            TextImageRelation = TextImageRelation.ImageBeforeText
        End Sub
    End Class

    ''' <summary>
    ''' A numeric mask takes digits only, shows the number in its EditMask format ("c", "f0") and
    ''' gives EditValue as a Decimal. A RegEx mask puts back the last accepted text when the text
    ''' typed does not match it in full.
    ''' </summary>
    Public Class TextEdit
        Inherits TextBox

        Private AcceptedText As String = ""
        Public ReadOnly Property Properties As New RepositoryItemTextEdit With {.Owner = Me}
        ''' <summary>
        ''' StyleController is only stored here. DevExpress applies the controller's appearance to
        ''' the editor, but this stub applies nothing.
        ''' </summary>
        Public Property StyleController As Object
        Public Property EnterMoveNextControl As Boolean

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = Formatted(value)
                AcceptedText = MyBase.Text
            End Set
        End Property

        Public Property EditValue As Object
            Get
                If Properties.Mask.MaskType <> MaskType.Numeric Then Return Text
                Dim Number As Decimal
                Decimal.TryParse(Text, NumberStyles.Any, CultureInfo.CurrentCulture, Number)
                Return Number
            End Get
            Set(value As Object)
                Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property

        Private Function Formatted(Value As String) As String
            Dim Number As Decimal
            If Properties.Mask.MaskType = MaskType.Numeric AndAlso Decimal.TryParse(Value, NumberStyles.Any, CultureInfo.CurrentCulture, Number) Then
                Return Number.ToString(Properties.Mask.EditMask, CultureInfo.CurrentCulture)
            End If
            Return Value
        End Function

        Private Function Accepts(Value As String) As Boolean
            Dim Number As Decimal
            Select Case Properties.Mask.MaskType
                Case MaskType.Numeric
                    Return Value = "" OrElse Decimal.TryParse(Value, NumberStyles.Any, CultureInfo.CurrentCulture, Number)
                Case MaskType.RegEx
                    Return Value = "" OrElse Regex.IsMatch(Value, "^(?:" & Properties.Mask.EditMask & ")$")
            End Select
            Return True
        End Function

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim Signs = NumberFormatInfo.CurrentInfo
            If Properties.Mask.MaskType = MaskType.Numeric AndAlso Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse
                    Signs.NegativeSign.Contains(e.KeyChar) OrElse Signs.NumberDecimalSeparator.Contains(e.KeyChar)) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub

        ''' <summary>
        ''' DevExpress checks a mask as each key is typed. Here a RegEx mask is checked only when
        ''' the control validates, and text it refuses is swapped back to the last accepted text.
        ''' </summary>
        Protected Overrides Sub OnValidating(e As CancelEventArgs)
            If Accepts(MyBase.Text) Then
                Text = MyBase.Text
            Else
                If Properties.Mask.BeepOnError Then Media.SystemSounds.Beep.Play()
                MyBase.Text = AcceptedText
            End If
            MyBase.OnValidating(e)
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            Multiline = True
            ScrollBars = ScrollBars.Vertical
        End Sub
    End Class

    Public Class CalcEdit
        Inherits TextEdit
    End Class

    Public Class ComboBoxEdit
        Inherits ComboBox

        Public ReadOnly Property Properties As New RepositoryItemComboBox With {.Owner = Me}
        Public Property EnterMoveNextControl As Boolean
    End Class

    Public Class LookUpEdit
        Inherits ComboBox

        Public ReadOnly Property Properties As New RepositoryItemLookUpEdit With {.Owner = Me}
        Public Property EnterMoveNextControl As Boolean

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
        End Sub

        Public Property EditValue As Object
            Get
                Return SelectedValue
            End Get
            Set(value As Object)
                SelectedValue = value
            End Set
        End Property
    End Class

    Public Class PictureEdit
        Inherits PictureBox

        Public ReadOnly Property Properties As New RepositoryItemPictureEdit
        Public Property StyleController As Object

        Public Property EditValue As Object
            Get
                Return Image
            End Get
            Set(value As Object)
                Image = TryCast(value, Image)
            End Set
        End Property
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LabelControl
        Inherits Label
    End Class

    Public Class ListBoxControl
        Inherits ListBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars
    Public Class FormAssistant
        Inherits Component
    End Class
End Namespace
