' Stand-in for DevExpress.Utils.Behaviors (BehaviorManager, Behavior) and DevExpress.Utils.DragDrop (DragDropBehavior,
' DragDropEvents, DragOverEventArgs), written from the program's use. A behavior is attached to a target (a grid view) by
' SetBehaviors; a drag-drop behavior makes its source type (the grid's drag source) for the target, which then raises
' the DragDropEvents.
Imports System.ComponentModel

Namespace DevExpress.Utils.Behaviors

    Public MustInherit Class Behavior
        ''' <summary>The object the behavior works on.</summary>
        Public Property Target As Object
        Protected Friend Overridable Sub Attach(target As Object)
            Me.Target = target
        End Sub
        Protected Friend Overridable Sub Detach()
            Target = Nothing
        End Sub
    End Class

    Public Class BehaviorManager
        Inherits Component
        Implements ISupportInitialize
        Private ReadOnly mMap As New Dictionary(Of Object, Behavior())
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public Sub SetBehaviors(target As Object, behaviors As Behavior())
            Dim old As Behavior() = Nothing
            If mMap.TryGetValue(target, old) Then
                For Each b In old
                    b.Detach()
                Next
            End If
            mMap(target) = behaviors
            For Each b In behaviors
                b.Attach(target)
            Next
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.Utils.DragDrop

    Public Enum DragDropActions
        None = 0
        Copy = 1
        Move = 2
        Link = 4
        All = 7
    End Enum

    Public Enum InsertType
        None = 0
        Before = 1
        After = 2
        AsChild = 3
    End Enum

    ''' <summary>Implemented by a drag source type (made for the target by DragDropBehavior) to learn its behavior.</summary>
    Public Interface IDragDropSource
        Sub Initialize(behavior As DragDropBehavior)
    End Interface

    Public Class DragDropBehavior
        Inherits DevExpress.Utils.Behaviors.Behavior
        Public Property SourceType As Type
        Public Property PreviewVisible As Boolean
        Public Property InsertIndicatorVisible As Boolean
        Public Property AllowDrop As Boolean
        Public Property AllowDrag As Boolean
        Public Property Events As DragDropEvents
        ''' <summary>The drag source made for the target.</summary>
        Public Property Source As Object

        Public Shared Function Create(sourceType As Type, previewVisible As Boolean, insertIndicatorVisible As Boolean, allowDrop As Boolean, allowDrag As Boolean, events As DragDropEvents) As DragDropBehavior
            Return New DragDropBehavior With {.SourceType = sourceType, .PreviewVisible = previewVisible, .InsertIndicatorVisible = insertIndicatorVisible,
                                              .AllowDrop = allowDrop, .AllowDrag = allowDrag, .Events = events}
        End Function

        Protected Friend Overrides Sub Attach(target As Object)
            MyBase.Attach(target)
            If SourceType Is Nothing Then Return
            Source = Activator.CreateInstance(SourceType, target)
            TryCast(Source, IDragDropSource)?.Initialize(Me)
        End Sub
        Protected Friend Overrides Sub Detach()
            TryCast(Source, IDisposable)?.Dispose()
            Source = Nothing
            MyBase.Detach()
        End Sub
    End Class

    Public Class DragOverEventArgs
        Inherits EventArgs
        Public Property Action As DragDropActions
        Public Property InsertType As InsertType
        Public Property InsertIndicatorLocation As Object
        Public Property Handled As Boolean
        Public Property Data As Object
        Public Property Source As Object
        Public Property Target As Object
        Public Property Location As Point
        Public Property Tag As Object
        ''' <summary>The Windows Forms drag arguments this was made from.</summary>
        Public Property DragEventArgs As DragEventArgs
        Public Property [Default] As DragDropActions
    End Class
    Public Delegate Sub DragOverEventHandler(sender As Object, e As DragOverEventArgs)

    Public Class DragDropEventArgs
        Inherits DragOverEventArgs
    End Class
    Public Delegate Sub DragDropEventHandler(sender As Object, e As DragDropEventArgs)

    Public Class DragDropEvents
        Inherits Component
        Public Event DragOver As DragOverEventHandler
        Public Event DragDrop As DragDropEventHandler
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        ''' <summary>
        ''' In DevExpress the drag-drop behavior raises DragOver and DragDrop by itself while the
        ''' user drags over the target; this stub raises them only when code calls these two
        ''' methods.
        ''' </summary>
        Public Sub RaiseDragOver(sender As Object, e As DragOverEventArgs)
            RaiseEvent DragOver(sender, e)
        End Sub
        Public Sub RaiseDragDrop(sender As Object, e As DragDropEventArgs)
            RaiseEvent DragDrop(sender, e)
        End Sub
    End Class

End Namespace
