' Builds a random 20-move scramble and plays it back, one move per timer tick, on the window's
' CubeRotater. ScrambleCube fills the list and starts the timer. Timer_Tick then walks the list
' with index and, after the last move, stops the timer and resets. isScrambling blocks a second
' scramble during playback, and CubeGroupGrid stays disabled until it ends.
Option Strict On
Imports System.Windows.Media.Media3D

Public Class Scrambler
    Private rnd As System.Random
    Private scrambleTimer As System.Windows.Threading.DispatcherTimer
    Private scramble As List(Of Notations)
    ''' <summary>
    ''' Position of the next move to play. It is reset to 0 only when playback ends, so each new
    ''' scramble starts from its first move.
    ''' </summary>
    Private index As Integer
    Private isScrambling As Boolean
    Private mainWin As MainWindow

    ''' <summary>
    ''' A half turn is made with two calls of the same constant, not one call with 180.
    ''' </summary>
    Private Const CLOCKWISE As Double = -90
    Private Const ANTI_CLOCKWISE As Double = 90

    Public Sub New(ByRef win As MainWindow)
        mainWin = win
        rnd = New System.Random
        scramble = New List(Of Notations)

        scrambleTimer = New System.Windows.Threading.DispatcherTimer
        ' 400 ms between ticks. Twenty moves plus the final tick that stops the timer take 21
        ' ticks, roughly 8.4 seconds.
        scrambleTimer.Interval = New TimeSpan(0, 0, 0, 0, 400)
        AddHandler scrambleTimer.Tick, AddressOf Timer_Tick
    End Sub

    Public Sub ScrambleCube()
        ' A call during playback only shows a message and leaves the current scramble and index
        ' untouched.
        If Not isScrambling Then
            scramble.Clear()

            ' Makes 20 calls, and each call adds exactly one move.
            For i As Integer = 0 To 19
                AddToScramble()
            Next

            isScrambling = True
            scrambleTimer.Start()
            mainWin.CubeGroupGrid.IsEnabled = False
        Else
            System.Windows.MessageBox.Show("Scrambling of cube already in progress", "WPF Rubiks", System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Exclamation)
        End If
    End Sub

    Private Sub AddToScramble()
        ' Next(0, 18) returns 0 to 17, one of the 18 Notations values. Its name is used for the
        ' face-letter checks below.
        Dim moveNumber As Integer = rnd.Next(0, 18)
        Dim newMove As String = System.Enum.GetName(GetType(Notations), moveNumber)

        ' A move on the same face as the previous one is rejected and drawn again recursively. The
        ' recursive call adds the move itself, so this call adds nothing after it returns.
        ' Contains is case-sensitive, which keeps the lowercase r in "_prime" from matching R.
        ' After F_prime, a new R is accepted, while R2 after R_prime is rejected. Only
        ' neighbouring moves are compared, so R L R can appear.
        If scramble.Count > 0 Then
            Dim lastMove As String = scramble(scramble.Count - 1).ToString
            If newMove.Contains("F") AndAlso lastMove.Contains("F") Then
                AddToScramble()
            ElseIf newMove.Contains("R") AndAlso lastMove.Contains("R") Then
                AddToScramble()
            ElseIf newMove.Contains("B") AndAlso lastMove.Contains("B") Then
                AddToScramble()
            ElseIf newMove.Contains("L") AndAlso lastMove.Contains("L") Then
                AddToScramble()
            ElseIf newMove.Contains("U") AndAlso lastMove.Contains("U") Then
                AddToScramble()
            ElseIf newMove.Contains("D") AndAlso lastMove.Contains("D") Then
                AddToScramble()
            Else
                ' Parsing the name gives back the value that moveNumber stood for.
                scramble.Add(CType(System.Enum.Parse(GetType(Notations), newMove), Notations))
            End If
        Else
            scramble.Add(CType(System.Enum.Parse(GetType(Notations), newMove), Notations))
        End If

    End Sub

    Private Sub Timer_Tick(sender As Object, e As EventArgs)
        ' Each tick plays one move. The tick after the last move ends playback instead of turning.
        If index < scramble.Count Then
            RotateCubePieces(index)
            index += 1
        Else
            isScrambling = False
            scrambleTimer.Stop()
            index = 0
            mainWin.CubeGroupGrid.IsEnabled = True
        End If
    End Sub

    ''' <summary>
    ''' Maps each notation to one or two layer turns, and both turns of a double move happen in the
    ''' same tick. L and D are the only faces whose plain turn passes ANTI_CLOCKWISE and whose prime
    ''' turn passes CLOCKWISE; F, R, B and U use the opposite pairing.
    ''' </summary>
    Private Sub RotateCubePieces(ByVal i As Integer)
        Select Case scramble(i)
            Case Notations.F
                mainWin.CubeRotater.Rotate_F_Layer(CLOCKWISE)
            Case Notations.F_prime
                mainWin.CubeRotater.Rotate_F_Layer(ANTI_CLOCKWISE)
            Case Notations.F2
                mainWin.CubeRotater.Rotate_F_Layer(CLOCKWISE)
                mainWin.CubeRotater.Rotate_F_Layer(CLOCKWISE)
            Case Notations.R
                mainWin.CubeRotater.Rotate_R_Layer(CLOCKWISE)
            Case Notations.R_prime
                mainWin.CubeRotater.Rotate_R_Layer(ANTI_CLOCKWISE)
            Case Notations.R2
                mainWin.CubeRotater.Rotate_R_Layer(CLOCKWISE)
                mainWin.CubeRotater.Rotate_R_Layer(CLOCKWISE)
            Case Notations.B
                mainWin.CubeRotater.Rotate_B_Layer(CLOCKWISE)
            Case Notations.B_prime
                mainWin.CubeRotater.Rotate_B_Layer(ANTI_CLOCKWISE)
            Case Notations.B2
                mainWin.CubeRotater.Rotate_B_Layer(CLOCKWISE)
                mainWin.CubeRotater.Rotate_B_Layer(CLOCKWISE)
            Case Notations.L
                mainWin.CubeRotater.Rotate_L_Layer(ANTI_CLOCKWISE)
            Case Notations.L_prime
                mainWin.CubeRotater.Rotate_L_Layer(CLOCKWISE)
            Case Notations.L2
                mainWin.CubeRotater.Rotate_L_Layer(ANTI_CLOCKWISE)
                mainWin.CubeRotater.Rotate_L_Layer(ANTI_CLOCKWISE)
            Case Notations.U
                mainWin.CubeRotater.Rotate_U_Layer(CLOCKWISE)
            Case Notations.U_prime
                mainWin.CubeRotater.Rotate_U_Layer(ANTI_CLOCKWISE)
            Case Notations.U2
                mainWin.CubeRotater.Rotate_U_Layer(CLOCKWISE)
                mainWin.CubeRotater.Rotate_U_Layer(CLOCKWISE)
            Case Notations.D
                mainWin.CubeRotater.Rotate_D_Layer(ANTI_CLOCKWISE)
            Case Notations.D_prime
                mainWin.CubeRotater.Rotate_D_Layer(CLOCKWISE)
            Case Notations.D2
                mainWin.CubeRotater.Rotate_D_Layer(ANTI_CLOCKWISE)
                mainWin.CubeRotater.Rotate_D_Layer(ANTI_CLOCKWISE)
        End Select
    End Sub

End Class
