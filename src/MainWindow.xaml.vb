Imports System.Windows
Imports System.Windows.Input
Imports System.Windows.Media.Animation

Class MainWindow
    '- - - - - - - - - - - - - - - - - - - - - - - - - - - - -
    Private path_1 As System.Windows.Shapes.Path
    Private path_2 As System.Windows.Shapes.Path
    Private mouseSwipe As Swipe
    Private cubeScrambler As Scrambler
    '- - - - - - - - - - - - - - - - - - - - - - - - - - - - -
    Public Property CubeRotater As Rotater
    '- - - - - - - - - - - - - - - - - - - - - - - - - - - - -
    Private Sub MainWindow_Loaded(sender As Object, e As RoutedEventArgs) Handles MyBase.Loaded
        'the code bellow initializes all of the objects needed by the program:

        Me.CubeRotater = New Rotater(Me)      'the Rotater instance is instantiated in the MainWindow_Loaded() method
        ' The click and swipe handlers use these fields, and they are set only here.
        Me.mouseSwipe = New Swipe(Me)         'the Swipe object is instantiated in the MainWindow_Loaded() method
        Me.cubeScrambler = New Scrambler(Me)  'the Scrambler object is instantiated in the MainWindow_Loaded() method
    End Sub
    '- - - - - - - - - - - - - - - - - - - - - - - - - - - - -
    Private Sub CloseButton_Click(sender As Object, e As RoutedEventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub
    Private Sub MinimizeButton_Click(sender As Object, e As RoutedEventArgs) Handles MinimizeButton.Click
        Me.WindowState = Windows.WindowState.Minimized
    End Sub
    Private Sub TitleRct_PreviewMouseLeftButtonDown(sender As Object, e As MouseButtonEventArgs)
        ' DragMove needs the left button to be held down, which is true inside this handler.
        Me.DragMove()
    End Sub
    '- - - - - - - - - - - - - - - - - - - - - - - - - - - - -
    Private Sub MainWindow_PreviewMouseDown(sender As Object, e As MouseButtonEventArgs) Handles MyBase.PreviewMouseDown
        ' Every press starts a new gesture; the window sees it before a sticker can set path_1.
        path_1 = Nothing
    End Sub
    Private Sub Paths_PreviewMouseLeftButtonDown(sender As Object, e As MouseButtonEventArgs)
        ' This remembers the sticker where the drag began. Both mouse buttons share path_1 and
        ' path_2.
        path_1 = DirectCast(sender, System.Windows.Shapes.Path)
    End Sub
    Private Sub Paths_PreviewMouseLeftButtonUp(sender As Object, e As MouseButtonEventArgs)
        path_2 = DirectCast(sender, System.Windows.Shapes.Path)
        ' Pressing and releasing on the same sticker is a click, not a swipe, so no layer turns;
        ' a press that began off the stickers turns nothing either.
        If path_1 IsNot Nothing AndAlso path_1 IsNot path_2 Then
            mouseSwipe.RotateLayer(path_1, path_2)
        End If
    End Sub
    Private Sub Paths_PreviewMouseRightButtonDown(sender As Object, e As MouseButtonEventArgs)
        path_1 = DirectCast(sender, System.Windows.Shapes.Path)
    End Sub
    Private Sub Paths_PreviewMouseRightButtonUp(sender As Object, e As MouseButtonEventArgs)
        path_2 = DirectCast(sender, System.Windows.Shapes.Path)
        ' As with the left button, a press and release on one sticker turns nothing.
        If path_1 IsNot Nothing AndAlso path_1 IsNot path_2 Then
            mouseSwipe.RotateCube(path_1, path_2)
        End If
    End Sub
    Private Sub ScrambleButton_Click(sender As Object, e As RoutedEventArgs) Handles ScrambleButton.Click
        cubeScrambler.ScrambleCube()
    End Sub
    '- - - - - - - - - - - - - - - - - - - - - - - - - - - - -
End Class
