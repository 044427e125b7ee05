' Stand-in for Microsoft.VisualBasic.PowerPacks, which no package registry serves.
' Only the members that Form_Dlg_EditColorSchema's designer calls: a ShapeContainer that
' draws the LineShapes it holds.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Public Name As String
        Friend Container As ShapeContainer
        Friend MustOverride Sub Draw(ByVal g As Graphics)

        Protected Sub Redraw()
            If Container IsNot Nothing Then Container.Invalidate()
        End Sub
    End Class

    Public Class LineShape
        Inherits Shape
        Private mBorderColor As Color = SystemColors.WindowText
        Public X1, X2, Y1, Y2 As Integer
        Public BorderWidth As Integer = 1

        Public Property BorderColor As Color
            Get
                Return mBorderColor
            End Get
            Set(ByVal value As Color)
                mBorderColor = value
                Redraw()
            End Set
        End Property

        Friend Overrides Sub Draw(ByVal g As Graphics)
            Using linePen As New Pen(mBorderColor, BorderWidth)
                g.DrawLine(linePen, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)
        Private ReadOnly owner As ShapeContainer

        Friend Sub New(ByVal owner As ShapeContainer)
            Me.owner = owner
        End Sub

        ''' <summary>
        ''' Only AddRange links a shape to this container; a shape put in with the inherited Add
        ''' gets no Container, so its colour changes do not repaint, unlike PowerPacks, where Add
        ''' sets the parent.
        ''' </summary>
        Public Sub AddRange(ByVal shapes As Shape())
            For Each item As Shape In shapes
                item.Container = owner
                Add(item)
            Next
            owner.Invalidate()
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits UserControl
        Public ReadOnly Shapes As ShapeCollection

        Public Sub New()
            Shapes = New ShapeCollection(Me)
            DoubleBuffered = True
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each item As Shape In Shapes
                item.Draw(e.Graphics)
            Next
        End Sub
    End Class

End Namespace
