' Stand-in for Microsoft.VisualBasic.PowerPacks (not to be had here): only the members that
' FrmSupportInfo.Designer.vb calls. The shapes are held, not drawn.
Namespace Global.Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Public Property Name As String
    End Class

    Public Class LineShape
        Inherits Shape
    End Class

    Public Class RectangleShape
        Inherits Shape
        Public Property BackColor As System.Drawing.Color
    End Class

    Public Class ShapeContainer
        Inherits System.Windows.Forms.Control
        Public ReadOnly Property Shapes As New List(Of Shape)
    End Class

End Namespace
