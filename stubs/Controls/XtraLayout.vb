' Stand-in for the DevExpress.XtraLayout layout control that the library's message box uses. No
' package registry here serves DevExpress; this is built on System.Windows.Forms with only the
' members that the library calls. It places each item's control at the item's Location and Size,
' and an item whose Visibility is Never hides its control and gives its room to the items below it
' and beside it.
Imports DevExpress.Utils
Imports DevExpress.XtraLayout.Utils

Namespace DevExpress.XtraLayout.Utils
    Public Enum LayoutVisibility
        Always
        Never
    End Enum
End Namespace

Namespace DevExpress.XtraLayout
    Public Enum SizeConstraintsType
        Custom
    End Enum

    Public Class OptionsCustomizationForm
        Public Property DesignTimeCustomizationFormPositionAndSize As Rectangle
    End Class

    Public Class OptionsFocus
        Public Property EnableAutoTabOrder As Boolean = True
    End Class

    Public Class OptionsView
        Public Property RightToLeftMirroringApplied As Boolean
    End Class

    Public Class BaseLayoutItem
        Implements ISupportInitialize

        Private _Visibility As LayoutVisibility
        Public Property Name As String
        Public Property Location As Point
        Public Property Size As Size
        Public Property MinSize As Size
        Public Property MaxSize As Size
        Public Property SizeConstraintsType As SizeConstraintsType
        Public Property TextSize As Size
        Public Property TextVisible As Boolean = True

        Public ReadOnly Property Height As Integer
            Get
                Return Size.Height
            End Get
        End Property

        Friend ReadOnly Property Bounds As Rectangle
            Get
                Return New Rectangle(Location, Size)
            End Get
        End Property

        Public Property Visibility As LayoutVisibility
            Get
                Return _Visibility
            End Get
            Set(value As LayoutVisibility)
                _Visibility = value
                Dim Item = TryCast(Me, LayoutControlItem)
                If Item IsNot Nothing AndAlso Item.Control IsNot Nothing AndAlso Item.Control.Parent IsNot Nothing Then Item.Control.Parent.PerformLayout()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LayoutControlItem
        Inherits BaseLayoutItem

        Public Property Control As Control
    End Class

    Public Class LayoutControlGroup
        Inherits BaseLayoutItem

        Public ReadOnly Property Items As New List(Of BaseLayoutItem)
        Public Property EnableIndentsWithoutBorders As DefaultBoolean
        Public Property GroupBordersVisible As Boolean = True
    End Class

    Public Class LayoutControl
        Inherits Panel
        Implements ISupportInitialize

        Private Const Indent As Integer = 10
        Private _Root As LayoutControlGroup
        Public ReadOnly Property OptionsCustomizationForm As New OptionsCustomizationForm
        Public ReadOnly Property OptionsFocus As New OptionsFocus
        Public ReadOnly Property OptionsView As New OptionsView

        Public Property Root As LayoutControlGroup
            Get
                Return _Root
            End Get
            Set(value As LayoutControlGroup)
                _Root = value
                PerformLayout()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            PerformLayout()
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If Root Is Nothing Then Return
            Dim Items = Root.Items.OfType(Of LayoutControlItem)().Where(Function(I) I.Control IsNot Nothing).ToList()
            If Items.Count = 0 Then Return
            Dim Hidden = Items.Where(Function(I) I.Visibility = LayoutVisibility.Never).ToList()
            Dim RightEdge = Items.Max(Function(I) I.Bounds.Right)
            For Each Item In Items
                Item.Control.Visible = Item.Visibility <> LayoutVisibility.Never
                Dim R = Item.Bounds
                ' A hidden item gives its height to the items below it that lie within its width.
                For Each H In Hidden
                    If H.Bounds.Bottom <= Item.Bounds.Top AndAlso H.Bounds.Left <= R.Left AndAlso R.Right <= H.Bounds.Right Then R.Y -= H.Size.Height
                Next
                ' Items whose left neighbours are all hidden take their width.
                Dim Beside = Items.Where(Function(I) I.Bounds.Right = Item.Bounds.Left AndAlso I.Bounds.Top < Item.Bounds.Bottom AndAlso Item.Bounds.Top < I.Bounds.Bottom).ToList()
                If Beside.Count > 0 AndAlso Beside.All(Function(I) Hidden.Contains(I)) Then
                    Dim Left = Beside.Min(Function(I) I.Bounds.Left)
                    R.Width += R.X - Left
                    R.X = Left
                End If
                ' Items on the right edge stretch to the control's width.
                If Item.Bounds.Right = RightEdge Then R.Width += ClientSize.Width - 2 * Indent - RightEdge
                R.Offset(Indent, Indent)
                R.Inflate(-2, -2)
                Item.Control.Bounds = R
            Next
        End Sub
    End Class
End Namespace
