' Stand-in for the Infragistics controls on Form1. No package registry here serves Infragistics;
' these are System.Windows.Forms controls with only the members that Form1 sets.

Namespace Infragistics.Win.UltraWinEditors
    Public Class UltraPictureBox
        Inherits PictureBox

        Public Property BorderShadowColor As Color
    End Class
End Namespace

Namespace Infragistics.Win.Misc
    Public Class UltraGroupBox
        Inherits GroupBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraExpandableGroupBox
        Inherits UltraGroupBox

        Public Property ExpandedSize As Size
    End Class

    Public Class UltraExpandableGroupBoxPanel
        Inherits Panel
    End Class
End Namespace
