' Three Windows Forms helpers. GDI looks up open forms by the runtime type of a sample object.
' MouseCursor switches the wait cursor either globally or on one form. FormCustomiser is bound to
' a main form: it shows a wait cursor from construction until the form is shown or the component
' is disposed. On Load it walks the form's control tree and hooks GotFocus and LostFocus on editor
' controls. Those two handlers share one remembered control and its saved colors, so each
' LostFocus restores what the preceding GotFocus changed.
Option Compare Text
Public Class GDI

    ''' <summary>
    ''' Matches on exact runtime type, so a subclass of FormVar's type is not found. With AllForms
    ''' false it returns the first match, or Nothing when none match. With AllForms true it returns
    ''' a Collection, which is empty when none match. The return type is undeclared, so it is Object
    ''' either way.
    ''' </summary>
    Public Shared Function FindForm(OpenFormsCollection As FormCollection, FormVar As Object, Optional AllForms As Boolean = False)

        Dim forms As New Collection
        For Each ff As Form In OpenFormsCollection
            ' FormVar must not be Nothing, since GetType on Nothing throws NullReferenceException.
            If ff.GetType Is FormVar.GetType Then
                If Not AllForms Then
                    Return ff
                Else
                    forms.Add(ff)
                End If
            End If
        Next

        If AllForms Then
            Return forms
        Else
            Return Nothing
        End If

    End Function

End Class

''' <summary>
''' The cursor in place at construction is kept in OldStyle so Release can put it back. Form decides
''' whether Cursor.Current or that one form's Cursor is changed.
''' </summary>
Public Class MouseCursor

    Private OldStyle As Cursor
    Private Form As Form = Nothing

    Public Sub New(Optional F As Object = Nothing, Optional Style As Cursor = Nothing)
        Me.Form = F
        If Style Is Nothing Then Style = Cursors.WaitCursor

        If F Is Nothing Then
            OldStyle = Cursor.Current
            Cursor.Current = Style
        Else
            ' F is late bound, so any object with a Cursor property works here.
            OldStyle = F.Cursor
            F.Cursor = Style
        End If
    End Sub

    ''' <summary>
    ''' Changes the cursor without touching OldStyle, so Release still restores the cursor from
    ''' before construction.
    ''' </summary>
    Public Sub setCursur(Style As Cursor)
        If Form Is Nothing Then
            Cursor.Current = Style
        Else
            Form.Cursor = Style
        End If
    End Sub

    Public Sub Release()
        If Form Is Nothing Then
            Cursor.Current = OldStyle
        Else
            Form.Cursor = OldStyle
        End If
    End Sub

    ''' <summary>
    ''' Unlike an instance, these shared helpers remember nothing: MouseUnWait always sets Default
    ''' rather than the earlier cursor.
    ''' </summary>
    Public Shared Sub MouseWait(Optional FormObject As Object = Nothing)
        If FormObject Is Nothing Then
            Cursor.Current = Cursors.WaitCursor
        Else
            FormObject.Cursor = Cursors.WaitCursor
        End If
    End Sub

    Public Shared Sub MouseUnWait(Optional FormObject As Object = Nothing)
        If FormObject Is Nothing Then
            Cursor.Current = Cursors.Default
        Else
            FormObject.Cursor = Cursors.Default
        End If
    End Sub
End Class

Public Class FormCustomiser
    Inherits System.ComponentModel.Component

    Sub New(Container As System.ComponentModel.IContainer)
        ' Runs the parameterless constructor first, so the wait cursor and InitializeComponent
        ' happen before joining the container.
        MyClass.New()
        Container.Add(Me)
    End Sub

    Private WithEvents _MainForm As Form
    ''' <summary>
    ''' The saved colors and control below describe the single control currently highlighted; they
    ''' are filled by Control_GotFocus and consumed by Control_LostFocus.
    ''' </summary>
    Private LastControlBackColor As Color
    Private LastControlGotFocused As Control
    Private ActiveColor As Color = Color.Yellow
    Private ActiveForeColor As Color = Color.Black

    Private LastControlForeColor As Color
    ''' <summary>
    ''' When True, both focus handlers return at once, but the hooks stay attached.
    ''' </summary>
    Public InActive As Boolean

    Sub New()
        ' The wait cursor set here stays until the main form's Shown event or Dispose clears it.
        MouseCursor.MouseWait()
        InitializeComponent()
    End Sub

#Region " Component Designer generated code "

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)

        MouseCursor.MouseUnWait()
    End Sub

    ' Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

#End Region

    ''' <summary>
    ''' Opens help in the default browser. The base address comes from WebSiteUrl.inf in the
    ''' application folder, or the built-in one if reading fails. The sender's Tag is appended as
    ''' the page, so the file text, less its surrounding blanks and line breaks, must end with a
    ''' slash.
    ''' </summary>
    Private Sub _MainForm_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles _MainForm.HelpRequested
        Dim WebSiteAddress As String = ""
        Try
            WebSiteAddress = IO.File.ReadAllText(myTools.IOTools.AppCurrentDir + "WebSiteUrl.inf").Trim()
        Catch ex As Exception
            WebSiteAddress = "https://www.help-site.example/"
        Finally
            ' Finally runs after either branch, so the browser opens with whichever base address
            ' was chosen. An exception from Process.Start itself is not caught.
            Process.Start($"{WebSiteAddress}document/Index/{sender.Tag}")
        End Try

    End Sub

    ''' <summary>
    ''' Assigning rebinds every Handles clause below to the new form. It must be set before the
    ''' form's Load fires for the focus hooks to be installed automatically.
    ''' </summary>
    Public Property MainForm As Form
        Get
            Return _MainForm
        End Get
        Set(form As Form)
            _MainForm = form
        End Set
    End Property

    Private Sub _MainForm_Shown(sender As Object, e As EventArgs) Handles _MainForm.Shown
        MouseCursor.MouseUnWait()
    End Sub

    Private Sub _MainForm_Load(sender As Object, e As EventArgs) Handles _MainForm.Load
        GotFocusAndLeaveManagemenyForControl(sender)
    End Sub

    ''' <summary>
    ''' Forces a full repaint after showing and on every resize step.
    ''' </summary>
    Private Sub FormRefrsh(sender As Object, e As EventArgs) Handles _MainForm.Shown, _MainForm.ResizeEnd, _MainForm.Resize
        _MainForm.Refresh()
    End Sub

    ''' <summary>
    ''' Re-runs the hooking pass, for example after controls are added at runtime. It does nothing
    ''' until MainForm is set.
    ''' </summary>
    Public Sub ControlFocus()
        If _MainForm Is Nothing Then
            Return
        Else
            GotFocusAndLeaveManagemenyForControl(_MainForm)
        End If
    End Sub

    ''' <summary>
    ''' Recognised editor types are hooked and not descended into. Any other control is treated as a
    ''' container and walked recursively. An exception ends the walk at that level only, since each
    ''' recursive call has its own Try.
    ''' </summary>
    Private Sub GotFocusAndLeaveManagemenyForControl(Cont As Object)
        Try
            If Cont.Controls.count <= 0 Then
                Exit Sub
            End If

            For Each ctr As Control In Cont.Controls


                If TypeOf ctr Is System.Windows.Forms.TextBox _
                    Or TypeOf ctr Is DevExpress.XtraEditors.LookUpEdit _
                    Or TypeOf ctr Is DevExpress.XtraEditors.TextEdit _
                    Or TypeOf ctr Is DevExpress.XtraEditors.CalcEdit _
                    Or TypeOf ctr Is DevExpress.XtraEditors.ComboBoxEdit _
                    Or TypeOf ctr Is CheckBox Or TypeOf ctr Is ComboBox Then

                    ' Removing before adding keeps one handler per event however often the walk
                    ' runs. RemoveHandler for a handler not attached has no effect.
                    RemoveHandler ctr.GotFocus, AddressOf Control_GotFocus
                    RemoveHandler ctr.LostFocus, AddressOf Control_LostFocus

                    AddHandler ctr.GotFocus, AddressOf Control_GotFocus
                    AddHandler ctr.LostFocus, AddressOf Control_LostFocus

                Else
                    GotFocusAndLeaveManagemenyForControl(ctr)
                End If

            Next ctr
        Catch ex As Exception
        End Try


    End Sub

    Private Sub Control_GotFocus(sender As Object, e As EventArgs)
        If InActive Then Exit Sub
        Try
            LastControlGotFocused = sender

            ' Colors are saved before being overwritten, so LostFocus can restore them.
            LastControlBackColor = LastControlGotFocused.BackColor
            LastControlForeColor = LastControlGotFocused.ForeColor

            LastControlGotFocused.BackColor = ActiveColor
            LastControlGotFocused.ForeColor = ActiveForeColor

            ' Late bound and placed after the color change, so a control without SelectAll, such
            ' as a CheckBox, is still highlighted before the call throws and is ignored.
            sender.selectall()

        Catch ex As Exception
        End Try

    End Sub

    Private Sub Control_LostFocus(sender As Object, e As EventArgs)
        If InActive Then Exit Sub
        Try
            ' Restores the remembered control rather than sender. Clearing it afterwards makes a
            ' second LostFocus do nothing.
            If LastControlGotFocused IsNot Nothing Then
                LastControlGotFocused.BackColor = LastControlBackColor
                LastControlGotFocused.ForeColor = LastControlForeColor

                LastControlGotFocused = Nothing
            End If
        Catch ex As Exception
        End Try

    End Sub


End Class
