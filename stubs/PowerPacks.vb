' Stand-in for Microsoft.VisualBasic.PowerPacks (ShapeContainer, LineShape), which is not available
' here. It offers only what this project uses: lines drawn on a container that fills its parent
' panel behind the panel's other controls; a click near a line selects it and a key released
' then goes to that line's KeyUp event.
Imports System.Collections.ObjectModel
Imports System.Drawing.Drawing2D

Namespace Microsoft.VisualBasic.PowerPacks

    Public Class ShapeContainer
        Inherits Control

        Public ReadOnly Property Shapes As ShapeCollection
        Friend SelectedShape As LineShape

        Public Sub New()
            Shapes = New ShapeCollection(Me)
            Dock = DockStyle.Fill
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            If Parent IsNot Nothing Then SendToBack()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            ' Line points are in the parent's client coordinates; a scrolled parent moves this control.
            e.Graphics.TranslateTransform(-Left, -Top)
            For Each line In Shapes
                If line Is SelectedShape Then
                    Using halo As New Pen(Color.FromArgb(90, SystemColors.Highlight), line.BorderWidth + 6)
                        e.Graphics.DrawLine(halo, line.X1, line.Y1, line.X2, line.Y2)
                    End Using
                End If
                Using pen As New Pen(line.BorderColor, line.BorderWidth) With {.DashStyle = line.BorderStyle}
                    e.Graphics.DrawLine(pen, line.X1, line.Y1, line.X2, line.Y2)
                End Using
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            SelectedShape = Shapes.LastOrDefault(Function(l) l.DistanceTo(e.X + Left, e.Y + Top) <= l.BorderWidth / 2 + 4)
            Focus()
            Invalidate()
        End Sub

        Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
            MyBase.OnKeyUp(e)
            If SelectedShape IsNot Nothing Then SelectedShape.OnKeyUp(e)
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits Collection(Of LineShape)

        Private ReadOnly Owner As ShapeContainer

        Friend Sub New(owner As ShapeContainer)
            Me.Owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As LineShape)
            If item.Container IsNot Nothing AndAlso item.Container IsNot Owner Then item.Container.Shapes.Remove(item)
            If Contains(item) Then Return
            item.Container = Owner
            MyBase.InsertItem(index, item)
            Owner.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim item = Me(index)
            item.Container = Nothing
            If Owner.SelectedShape Is item Then Owner.SelectedShape = Nothing
            MyBase.RemoveItem(index)
            Owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each shape In Me
                shape.Container = Nothing
            Next
            Owner.SelectedShape = Nothing
            MyBase.ClearItems()
            Owner.Invalidate()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As LineShape)
            RemoveItem(index)
            InsertItem(index, item)
        End Sub
    End Class

    Public Class LineShape
        Friend Container As ShapeContainer
        Private mX1, mY1, mX2, mY2 As Integer
        Private mBorderColor As Color = SystemColors.WindowText
        Private mBorderWidth As Integer = 1
        Private mBorderStyle As DashStyle = DashStyle.Solid

        Public Property Tag As Object

        ''' <summary>
        ''' KeyUp is the only event a line raises here, and it fires only while the line is selected
        ''' in its container; the PowerPacks LineShape also raises click, mouse and focus events.
        ''' </summary>
        Public Event KeyUp As KeyEventHandler

        Public Property Parent As ShapeContainer
            Get
                Return Container
            End Get
            Set(value As ShapeContainer)
                If value Is Container Then Return
                If Container IsNot Nothing Then Container.Shapes.Remove(Me)
                If value IsNot Nothing Then value.Shapes.Add(Me)
            End Set
        End Property

        Public Property X1 As Integer
            Get
                Return mX1
            End Get
            Set(value As Integer)
                mX1 = value : Redraw()
            End Set
        End Property

        Public Property Y1 As Integer
            Get
                Return mY1
            End Get
            Set(value As Integer)
                mY1 = value : Redraw()
            End Set
        End Property

        Public Property X2 As Integer
            Get
                Return mX2
            End Get
            Set(value As Integer)
                mX2 = value : Redraw()
            End Set
        End Property

        Public Property Y2 As Integer
            Get
                Return mY2
            End Get
            Set(value As Integer)
                mY2 = value : Redraw()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return mBorderColor
            End Get
            Set(value As Color)
                mBorderColor = value : Redraw()
            End Set
        End Property

        Public Property BorderWidth As Integer
            Get
                Return mBorderWidth
            End Get
            Set(value As Integer)
                mBorderWidth = value : Redraw()
            End Set
        End Property

        Public Property BorderStyle As DashStyle
            Get
                Return mBorderStyle
            End Get
            Set(value As DashStyle)
                mBorderStyle = value : Redraw()
            End Set
        End Property

        ''' <summary>Draws this line above the other lines of its container.</summary>
        Public Sub BringToFront()
            If Container Is Nothing Then Return
            Dim owner = Container
            Dim wasSelected = owner.SelectedShape Is Me
            owner.Shapes.Remove(Me)
            owner.Shapes.Add(Me)
            If wasSelected Then owner.SelectedShape = Me
        End Sub

        Friend Sub OnKeyUp(e As KeyEventArgs)
            RaiseEvent KeyUp(Me, e)
        End Sub

        Friend Function DistanceTo(x As Integer, y As Integer) As Double
            Dim dx As Double = mX2 - mX1, dy As Double = mY2 - mY1
            Dim lenSq = dx * dx + dy * dy
            Dim t = If(lenSq = 0, 0, Math.Max(0, Math.Min(1, ((x - mX1) * dx + (y - mY1) * dy) / lenSq)))
            Dim cx = mX1 + t * dx - x, cy = mY1 + t * dy - y
            Return Math.Sqrt(cx * cx + cy * cy)
        End Function

        Private Sub Redraw()
            If Container IsNot Nothing Then Container.Invalidate()
        End Sub
    End Class

End Namespace
