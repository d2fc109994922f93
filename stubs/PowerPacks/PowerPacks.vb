' Small stand-in for the PowerPacks shapes library, which no package registry serves: only the
' rectangle shapes and the container this product's forms use.
Namespace Microsoft.VisualBasic.PowerPacks

''' <summary>
''' Not a control: its container draws it and raises its events.
''' </summary>
Public MustInherit Class Shape
    Private m_oBounds As Rectangle

    ''' <summary>
    ''' Only Click, Enter and PreviewKeyDown exist in this stub, whereas the PowerPacks Shape also
    ''' raises mouse, focus and other events such as DoubleClick, MouseDown and Leave. Here Enter
    ''' comes only from the container when a click lands on a shape other than the one last clicked.
    ''' </summary>
    Public Event Click As EventHandler
    Public Event Enter As EventHandler
    Public Event PreviewKeyDown As PreviewKeyDownEventHandler

    Public Property Name As String
    Public Property Parent As ShapeContainer

    Public Property Location As Point
        Get
            Return m_oBounds.Location
        End Get
        Set(ByVal value As Point)
            m_oBounds.Location = value
            Parent?.Invalidate()
        End Set
    End Property

    Public Property Size As Size
        Get
            Return m_oBounds.Size
        End Get
        Set(ByVal value As Size)
            m_oBounds.Size = value
            Parent?.Invalidate()
        End Set
    End Property

    Friend Sub RaiseClick(ByVal bEnter As Boolean)
        If bEnter Then RaiseEvent Enter(Me, EventArgs.Empty)
        RaiseEvent Click(Me, EventArgs.Empty)
    End Sub

    Friend Sub RaisePreviewKeyDown(ByVal e As PreviewKeyDownEventArgs)
        RaiseEvent PreviewKeyDown(Me, e)
    End Sub

    Public MustOverride Sub Draw(ByVal oGraphics As Graphics)
End Class

''' <summary>
''' An outline drawn inside the bounds, rounded when CornerRadius is above 0.
''' </summary>
Public Class RectangleShape
    Inherits Shape

    Private m_iBorderWidth As Integer = 1

    Public Property BorderColor As Color = Color.Black
    Public Property CornerRadius As Integer
    Public Property SelectionColor As Color

    Public Property BorderWidth As Integer
        Get
            Return m_iBorderWidth
        End Get
        Set(ByVal value As Integer)
            m_iBorderWidth = value
            Parent?.Invalidate()
        End Set
    End Property

    Public Overrides Sub Draw(ByVal oGraphics As Graphics)
        Dim oRect As RectangleF = New Rectangle(Location, Size)
        oRect.Inflate(-m_iBorderWidth / 2.0F, -m_iBorderWidth / 2.0F)
        Dim sDiameter As Single = Math.Min(2 * CornerRadius, Math.Min(oRect.Width, oRect.Height))
        Using oPen As New Pen(BorderColor, m_iBorderWidth), oPath As New Drawing2D.GraphicsPath
            If sDiameter > 0 Then
                For iCorner As Integer = 0 To 3
                    oPath.AddArc(If(iCorner Mod 3 = 0, oRect.Left, oRect.Right - sDiameter), If(iCorner < 2, oRect.Top, oRect.Bottom - sDiameter), sDiameter, sDiameter, 180 + 90 * iCorner, 90)
                Next
                oPath.CloseFigure()
            Else
                oPath.AddRectangle(oRect)
            End If
            oGraphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            oGraphics.DrawPath(oPen, oPath)
        End Using
    End Sub
End Class

Public Class ShapeCollection
    Inherits ObjectModel.Collection(Of Shape)

    Private ReadOnly m_oOwner As ShapeContainer

    Friend Sub New(ByVal oOwner As ShapeContainer)
        m_oOwner = oOwner
    End Sub

    Public Sub AddRange(ByVal oShapes() As Shape)
        For Each oShape As Shape In oShapes
            Add(oShape)
        Next
    End Sub

    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Shape)
        MyBase.InsertItem(index, item)
        item.Parent = m_oOwner
        m_oOwner.Invalidate()
    End Sub
End Class

''' <summary>
''' Draws its shapes; the first is the topmost, drawn last and hit first by a click. Keys go to
''' the shape last clicked.
''' </summary>
Public Class ShapeContainer
    Inherits Control

    Private m_oActive As Shape

    Public ReadOnly Property Shapes As New ShapeCollection(Me)

    Public Sub New()
        SetStyle(ControlStyles.Selectable Or ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        For iShape As Integer = Shapes.Count - 1 To 0 Step -1
            Shapes(iShape).Draw(e.Graphics)
        Next
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        Focus()
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        For Each oShape As Shape In Shapes
            If New Rectangle(oShape.Location, oShape.Size).Contains(e.Location) Then
                Dim bEnter As Boolean = oShape IsNot m_oActive
                m_oActive = oShape
                oShape.RaiseClick(bEnter)
                Exit For
            End If
        Next
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        m_oActive = Nothing
        MyBase.OnLeave(e)
    End Sub

    Protected Overrides Sub OnPreviewKeyDown(ByVal e As PreviewKeyDownEventArgs)
        MyBase.OnPreviewKeyDown(e)
        If m_oActive IsNot Nothing Then m_oActive.RaisePreviewKeyDown(e)
    End Sub
End Class

End Namespace
