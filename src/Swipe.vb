' Turns a swipe between two points on the drawn cube into either a single-layer turn or a
' whole-cube turn on the main window's CubeRotater. Each public entry takes the start and end Path
' shapes and maps each one to a FaceLocations value through FacePath.GetLocation. It then picks a
' front or right handler from the first letter of the start location's name. The handlers are
' fixed tables: each listed start location names the end locations it accepts, and the rotation
' and signed angle each one triggers. Pairs not in a table fall through, so an unrecognized swipe
' rotates nothing.
Imports System.Windows.Shapes

Public Class Swipe
    ''' <summary>
    ''' Kept only to reach CubeRotater. Every rotation goes through it, so the window must already
    ''' have a CubeRotater when a swipe is handled.
    ''' </summary>
    Dim mainWin As MainWindow
    ''' <summary>
    ''' Every table entry passes one of these two constants. The magnitude is always 90 and the sign
    ''' alone picks the direction, so swapping the two values reverses every swipe at once.
    ''' </summary>
    Const CLOCKWISE As Double = -90
    Const ANTI_CLOCKWISE As Double = 90

    Public Sub New(ByRef win As MainWindow)
        mainWin = win
    End Sub

    ''' <summary>
    ''' Start and end are resolved separately, and the start alone chooses the handler. Example: a
    ''' swipe from FU to FD gives "FU", which starts with F, so the front handler turns the M layer
    ''' by ANTI_CLOCKWISE. If the end lies on the other face, it matches no entry and nothing turns.
    ''' </summary>
    Public Sub RotateLayer(ByVal p1 As Path, ByVal p2 As Path)
        Dim pathFL1 As FaceLocations = FacePath.GetLocation(p1)
        Dim pathFL2 As FaceLocations = FacePath.GetLocation(p2)

        ' Tests the enum member's name, not its numeric value. Any start whose name lacks a
        ' leading F goes to the right-face handler, which ignores names it doesn't list.
        If pathFL1.ToString.StartsWith("F") Then
            FrontFaceSwipeLayerRotate(pathFL1, pathFL2)
        Else
            RightFaceSwipeLayerRotate(pathFL1, pathFL2)
        End If

    End Sub

    ''' <summary>
    ''' Front-face table. A swipe that starts and ends on the same location never matches, since no
    ''' case lists its own location as an end. Moves toward the R side of a row (such as FUL to FU,
    ''' FL to FR, FD to FDR) pass ANTI_CLOCKWISE to the U, E or D layer. Moves toward the D side of
    ''' a column pass ANTI_CLOCKWISE to the L, M or R layer, and the reverse moves pass CLOCKWISE.
    ''' </summary>
    Private Sub FrontFaceSwipeLayerRotate(ByVal pathFL1 As FaceLocations, ByVal pathFL2 As FaceLocations)

        Select Case pathFL1
            ' A corner accepts the adjacent edge or the far corner along either line, so FUL to
            ' FUR and FUL to FU give the same U turn. FUL to FC is not listed and does nothing.
            Case FaceLocations.FUL
                If pathFL2 = FaceLocations.FU OrElse pathFL2 = FaceLocations.FUR Then
                    mainWin.CubeRotater.Rotate_U_Layer(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FL OrElse pathFL2 = FaceLocations.FDL Then
                    mainWin.CubeRotater.Rotate_L_Layer(ANTI_CLOCKWISE)
                End If

            ' Along its own line, an edge start accepts only the two neighbouring corners. Across
            ' that line it accepts the centre or the opposite edge, so FU to FC and FU to FD both
            ' turn M.
            Case FaceLocations.FU
                If pathFL2 = FaceLocations.FUL Then
                    mainWin.CubeRotater.Rotate_U_Layer(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FUR Then
                    mainWin.CubeRotater.Rotate_U_Layer(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FC OrElse pathFL2 = FaceLocations.FD Then
                    mainWin.CubeRotater.Rotate_M_Layer(ANTI_CLOCKWISE)
                End If

            Case FaceLocations.FUR
                If pathFL2 = FaceLocations.FU OrElse pathFL2 = FaceLocations.FUL Then
                    mainWin.CubeRotater.Rotate_U_Layer(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FR OrElse pathFL2 = FaceLocations.FDR Then
                    mainWin.CubeRotater.Rotate_R_Layer(ANTI_CLOCKWISE)
                End If

            ' FL and FR take either FC or the opposite edge for the E turn, mirroring how FU and
            ' FD handle M.
            Case FaceLocations.FL
                If pathFL2 = FaceLocations.FC OrElse pathFL2 = FaceLocations.FR Then
                    mainWin.CubeRotater.Rotate_E_Layer(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FUL Then
                    mainWin.CubeRotater.Rotate_L_Layer(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FDL Then
                    mainWin.CubeRotater.Rotate_L_Layer(ANTI_CLOCKWISE)
                End If

            ' From the centre only the four edge locations count. A swipe from FC to a corner such
            ' as FUR matches no Case and is dropped.
            Case FaceLocations.FC
                Select Case pathFL2
                    Case FaceLocations.FU
                        mainWin.CubeRotater.Rotate_M_Layer(CLOCKWISE)
                    Case FaceLocations.FD
                        mainWin.CubeRotater.Rotate_M_Layer(ANTI_CLOCKWISE)
                    Case FaceLocations.FL
                        mainWin.CubeRotater.Rotate_E_Layer(CLOCKWISE)
                    Case FaceLocations.FR
                        mainWin.CubeRotater.Rotate_E_Layer(ANTI_CLOCKWISE)
                End Select

            Case FaceLocations.FR
                If pathFL2 = FaceLocations.FC OrElse pathFL2 = FaceLocations.FL Then
                    mainWin.CubeRotater.Rotate_E_Layer(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FUR Then
                    mainWin.CubeRotater.Rotate_R_Layer(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FDR Then
                    mainWin.CubeRotater.Rotate_R_Layer(ANTI_CLOCKWISE)
                End If

            Case FaceLocations.FDL
                If pathFL2 = FaceLocations.FD OrElse pathFL2 = FaceLocations.FDR Then
                    mainWin.CubeRotater.Rotate_D_Layer(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FL OrElse pathFL2 = FaceLocations.FUL Then
                    mainWin.CubeRotater.Rotate_L_Layer(CLOCKWISE)
                End If

            ' FD mirrors FU: FD to FC or FU turns M CLOCKWISE, the opposite of FU to FD. The
            ' middle column therefore turns the same way whichever cell an upward swipe starts on.
            Case FaceLocations.FD
                If pathFL2 = FaceLocations.FDL Then
                    mainWin.CubeRotater.Rotate_D_Layer(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FDR Then
                    mainWin.CubeRotater.Rotate_D_Layer(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FC OrElse pathFL2 = FaceLocations.FU Then
                    mainWin.CubeRotater.Rotate_M_Layer(CLOCKWISE)
                End If

            Case FaceLocations.FDR
                If pathFL2 = FaceLocations.FD OrElse pathFL2 = FaceLocations.FDL Then
                    mainWin.CubeRotater.Rotate_D_Layer(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FR OrElse pathFL2 = FaceLocations.FUR Then
                    mainWin.CubeRotater.Rotate_R_Layer(CLOCKWISE)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Right-face table, built the same way over the R-prefixed locations. Moves among RUF, RU,
    ''' RUB, among RF, RC, RB, and among RDF, RD, RDB turn U, E and D with the same signs as the
    ''' matching front rows, ANTI_CLOCKWISE toward the B side. Moves toward the D side of a column
    ''' pass CLOCKWISE to F, S or B, the opposite sign to the front face's column turns.
    ''' </summary>
    Private Sub RightFaceSwipeLayerRotate(ByVal pathFL1 As FaceLocations, ByVal pathFL2 As FaceLocations)

        Select Case pathFL1
            Case FaceLocations.RUF
                If pathFL2 = FaceLocations.RU OrElse pathFL2 = FaceLocations.RUB Then
                    mainWin.CubeRotater.Rotate_U_Layer(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RF OrElse pathFL2 = FaceLocations.RDF Then
                    mainWin.CubeRotater.Rotate_F_Layer(CLOCKWISE)
                End If

            ' RU to RC or RD turns S CLOCKWISE, while RD to RC or RU turns it ANTI_CLOCKWISE, so
            ' the two directions along the middle column stay opposite.
            Case FaceLocations.RU
                If pathFL2 = FaceLocations.RUF Then
                    mainWin.CubeRotater.Rotate_U_Layer(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RUB Then
                    mainWin.CubeRotater.Rotate_U_Layer(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RC OrElse pathFL2 = FaceLocations.RD Then
                    mainWin.CubeRotater.Rotate_S_Layer(CLOCKWISE)
                End If

            Case FaceLocations.RUB
                If pathFL2 = FaceLocations.RU OrElse pathFL2 = FaceLocations.RUF Then
                    mainWin.CubeRotater.Rotate_U_Layer(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RB OrElse pathFL2 = FaceLocations.RDB Then
                    mainWin.CubeRotater.Rotate_B_Layer(CLOCKWISE)
                End If

            Case FaceLocations.RF
                If pathFL2 = FaceLocations.RC OrElse pathFL2 = FaceLocations.RB Then
                    mainWin.CubeRotater.Rotate_E_Layer(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RUF Then
                    mainWin.CubeRotater.Rotate_F_Layer(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RDF Then
                    mainWin.CubeRotater.Rotate_F_Layer(CLOCKWISE)
                End If

            ' As on the front, the centre of the right face accepts only the four edge locations,
            ' and ends on the corners are ignored.
            Case FaceLocations.RC
                Select Case pathFL2
                    Case FaceLocations.RU
                        mainWin.CubeRotater.Rotate_S_Layer(ANTI_CLOCKWISE)
                    Case FaceLocations.RD
                        mainWin.CubeRotater.Rotate_S_Layer(CLOCKWISE)
                    Case FaceLocations.RF
                        mainWin.CubeRotater.Rotate_E_Layer(CLOCKWISE)
                    Case FaceLocations.RB
                        mainWin.CubeRotater.Rotate_E_Layer(ANTI_CLOCKWISE)
                End Select

            Case FaceLocations.RB
                If pathFL2 = FaceLocations.RC OrElse pathFL2 = FaceLocations.RF Then
                    mainWin.CubeRotater.Rotate_E_Layer(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RUB Then
                    mainWin.CubeRotater.Rotate_B_Layer(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RDB Then
                    mainWin.CubeRotater.Rotate_B_Layer(CLOCKWISE)
                End If

            Case FaceLocations.RDF
                If pathFL2 = FaceLocations.RD OrElse pathFL2 = FaceLocations.RDB Then
                    mainWin.CubeRotater.Rotate_D_Layer(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RF OrElse pathFL2 = FaceLocations.RUF Then
                    mainWin.CubeRotater.Rotate_F_Layer(ANTI_CLOCKWISE)
                End If

            Case FaceLocations.RD
                If pathFL2 = FaceLocations.RDF Then
                    mainWin.CubeRotater.Rotate_D_Layer(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RDB Then
                    mainWin.CubeRotater.Rotate_D_Layer(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RC OrElse pathFL2 = FaceLocations.RU Then
                    mainWin.CubeRotater.Rotate_S_Layer(ANTI_CLOCKWISE)
                End If

            ' This is the last corner. Any other end, including RDB itself, leaves the cube
            ' unchanged.
            Case FaceLocations.RDB
                If pathFL2 = FaceLocations.RD OrElse pathFL2 = FaceLocations.RDF Then
                    mainWin.CubeRotater.Rotate_D_Layer(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RB OrElse pathFL2 = FaceLocations.RUB Then
                    mainWin.CubeRotater.Rotate_B_Layer(ANTI_CLOCKWISE)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Same dispatch as RotateLayer, but the tables below turn the whole cube instead of one layer.
    ''' Both table sets accept exactly the same start and end pairs, so a pair that works for a
    ''' layer turn also works for a cube turn. Editing the pairs in one set doesn't change the
    ''' other.
    ''' </summary>
    Public Sub RotateCube(ByVal p1 As Path, ByVal p2 As Path)
        Dim pathFL1 As FaceLocations = FacePath.GetLocation(p1)
        Dim pathFL2 As FaceLocations = FacePath.GetLocation(p2)

        ' Same first-letter test as RotateLayer, with the same routing of names that lack a
        ' leading F.
        If pathFL1.ToString.StartsWith("F") Then
            FrontFaceSwipeCubeRotate(pathFL1, pathFL2)
        Else
            RightFaceSwipeCubeRotate(pathFL1, pathFL2)
        End If

    End Sub

    ''' <summary>
    ''' Front-face cube table. Every entry that turns U, E or D in FrontFaceSwipeLayerRotate turns
    ''' about Y here with the same sign, and every L, M or R entry turns about X with the same sign.
    ''' Example: FL to FR gave E ANTI_CLOCKWISE there and gives Y ANTI_CLOCKWISE here.
    ''' </summary>
    Private Sub FrontFaceSwipeCubeRotate(ByVal pathFL1 As FaceLocations, ByVal pathFL2 As FaceLocations)

        Select Case pathFL1
            Case FaceLocations.FUL
                If pathFL2 = FaceLocations.FU OrElse pathFL2 = FaceLocations.FUR Then
                    mainWin.CubeRotater.RotateCubeAround_Y_axis(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FL OrElse pathFL2 = FaceLocations.FDL Then
                    mainWin.CubeRotater.RotateCubeAround_X_axis(ANTI_CLOCKWISE)
                End If

            Case FaceLocations.FU
                If pathFL2 = FaceLocations.FUL Then
                    mainWin.CubeRotater.RotateCubeAround_Y_axis(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FUR Then
                    mainWin.CubeRotater.RotateCubeAround_Y_axis(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FC OrElse pathFL2 = FaceLocations.FD Then
                    mainWin.CubeRotater.RotateCubeAround_X_axis(ANTI_CLOCKWISE)
                End If

            Case FaceLocations.FUR
                If pathFL2 = FaceLocations.FU OrElse pathFL2 = FaceLocations.FUL Then
                    mainWin.CubeRotater.RotateCubeAround_Y_axis(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FR OrElse pathFL2 = FaceLocations.FDR Then
                    mainWin.CubeRotater.RotateCubeAround_X_axis(ANTI_CLOCKWISE)
                End If

            Case FaceLocations.FL
                If pathFL2 = FaceLocations.FC OrElse pathFL2 = FaceLocations.FR Then
                    mainWin.CubeRotater.RotateCubeAround_Y_axis(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FUL Then
                    mainWin.CubeRotater.RotateCubeAround_X_axis(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FDL Then
                    mainWin.CubeRotater.RotateCubeAround_X_axis(ANTI_CLOCKWISE)
                End If

            ' The centre again accepts only the four edge locations. FC to FU rotates about X by
            ' CLOCKWISE, matching the M turn for the same swipe.
            Case FaceLocations.FC
                Select Case pathFL2
                    Case FaceLocations.FU
                        mainWin.CubeRotater.RotateCubeAround_X_axis(CLOCKWISE)
                    Case FaceLocations.FD
                        mainWin.CubeRotater.RotateCubeAround_X_axis(ANTI_CLOCKWISE)
                    Case FaceLocations.FL
                        mainWin.CubeRotater.RotateCubeAround_Y_axis(CLOCKWISE)
                    Case FaceLocations.FR
                        mainWin.CubeRotater.RotateCubeAround_Y_axis(ANTI_CLOCKWISE)
                End Select

            Case FaceLocations.FR
                If pathFL2 = FaceLocations.FC OrElse pathFL2 = FaceLocations.FL Then
                    mainWin.CubeRotater.RotateCubeAround_Y_axis(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FUR Then
                    mainWin.CubeRotater.RotateCubeAround_X_axis(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FDR Then
                    mainWin.CubeRotater.RotateCubeAround_X_axis(ANTI_CLOCKWISE)
                End If

            Case FaceLocations.FDL
                If pathFL2 = FaceLocations.FD OrElse pathFL2 = FaceLocations.FDR Then
                    mainWin.CubeRotater.RotateCubeAround_Y_axis(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FL OrElse pathFL2 = FaceLocations.FUL Then
                    mainWin.CubeRotater.RotateCubeAround_X_axis(CLOCKWISE)
                End If

            Case FaceLocations.FD
                If pathFL2 = FaceLocations.FDL Then
                    mainWin.CubeRotater.RotateCubeAround_Y_axis(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FDR Then
                    mainWin.CubeRotater.RotateCubeAround_Y_axis(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FC OrElse pathFL2 = FaceLocations.FU Then
                    mainWin.CubeRotater.RotateCubeAround_X_axis(CLOCKWISE)
                End If

            Case FaceLocations.FDR
                If pathFL2 = FaceLocations.FD OrElse pathFL2 = FaceLocations.FDL Then
                    mainWin.CubeRotater.RotateCubeAround_Y_axis(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.FR OrElse pathFL2 = FaceLocations.FUR Then
                    mainWin.CubeRotater.RotateCubeAround_X_axis(CLOCKWISE)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Right-face cube table. The U, E and D entries of the layer table become Y turns, and the F,
    ''' S and B entries become Z turns, each keeping its sign. Example: RUF to RDF gave F CLOCKWISE
    ''' and gives Z CLOCKWISE here.
    ''' </summary>
    Private Sub RightFaceSwipeCubeRotate(ByVal pathFL1 As FaceLocations, ByVal pathFL2 As FaceLocations)

        Select Case pathFL1
            Case FaceLocations.RUF
                If pathFL2 = FaceLocations.RU OrElse pathFL2 = FaceLocations.RUB Then
                    mainWin.CubeRotater.RotateCubeAround_Y_axis(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RF OrElse pathFL2 = FaceLocations.RDF Then
                    mainWin.CubeRotater.RotateCubeAround_Z_axis(CLOCKWISE)
                End If

            Case FaceLocations.RU
                If pathFL2 = FaceLocations.RUF Then
                    mainWin.CubeRotater.RotateCubeAround_Y_axis(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RUB Then
                    mainWin.CubeRotater.RotateCubeAround_Y_axis(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RC OrElse pathFL2 = FaceLocations.RD Then
                    mainWin.CubeRotater.RotateCubeAround_Z_axis(CLOCKWISE)
                End If

            Case FaceLocations.RUB
                If pathFL2 = FaceLocations.RU OrElse pathFL2 = FaceLocations.RUF Then
                    mainWin.CubeRotater.RotateCubeAround_Y_axis(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RB OrElse pathFL2 = FaceLocations.RDB Then
                    mainWin.CubeRotater.RotateCubeAround_Z_axis(CLOCKWISE)
                End If

            ' RF to RUF and RF to RDF send opposite signs about Z. RF to RC or RB turns about Y,
            ' like the middle row in the layer table.
            Case FaceLocations.RF
                If pathFL2 = FaceLocations.RC OrElse pathFL2 = FaceLocations.RB Then
                    mainWin.CubeRotater.RotateCubeAround_Y_axis(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RUF Then
                    mainWin.CubeRotater.RotateCubeAround_Z_axis(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RDF Then
                    mainWin.CubeRotater.RotateCubeAround_Z_axis(CLOCKWISE)
                End If

            ' RC to RU is ANTI_CLOCKWISE about Z and RC to RD is CLOCKWISE, the same signs the S
            ' layer gets for those swipes.
            Case FaceLocations.RC
                Select Case pathFL2
                    Case FaceLocations.RU
                        mainWin.CubeRotater.RotateCubeAround_Z_axis(ANTI_CLOCKWISE)
                    Case FaceLocations.RD
                        mainWin.CubeRotater.RotateCubeAround_Z_axis(CLOCKWISE)
                    Case FaceLocations.RF
                        mainWin.CubeRotater.RotateCubeAround_Y_axis(CLOCKWISE)
                    Case FaceLocations.RB
                        mainWin.CubeRotater.RotateCubeAround_Y_axis(ANTI_CLOCKWISE)
                End Select

            Case FaceLocations.RB
                If pathFL2 = FaceLocations.RC OrElse pathFL2 = FaceLocations.RF Then
                    mainWin.CubeRotater.RotateCubeAround_Y_axis(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RUB Then
                    mainWin.CubeRotater.RotateCubeAround_Z_axis(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RDB Then
                    mainWin.CubeRotater.RotateCubeAround_Z_axis(CLOCKWISE)
                End If

            Case FaceLocations.RDF
                If pathFL2 = FaceLocations.RD OrElse pathFL2 = FaceLocations.RDB Then
                    mainWin.CubeRotater.RotateCubeAround_Y_axis(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RF OrElse pathFL2 = FaceLocations.RUF Then
                    mainWin.CubeRotater.RotateCubeAround_Z_axis(ANTI_CLOCKWISE)
                End If

            Case FaceLocations.RD
                If pathFL2 = FaceLocations.RDF Then
                    mainWin.CubeRotater.RotateCubeAround_Y_axis(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RDB Then
                    mainWin.CubeRotater.RotateCubeAround_Y_axis(ANTI_CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RC OrElse pathFL2 = FaceLocations.RU Then
                    mainWin.CubeRotater.RotateCubeAround_Z_axis(ANTI_CLOCKWISE)
                End If

            ' Final case: any end other than RD, RDF, RB or RUB falls through with no rotation.
            Case FaceLocations.RDB
                If pathFL2 = FaceLocations.RD OrElse pathFL2 = FaceLocations.RDF Then
                    mainWin.CubeRotater.RotateCubeAround_Y_axis(CLOCKWISE)
                ElseIf pathFL2 = FaceLocations.RB OrElse pathFL2 = FaceLocations.RUB Then
                    mainWin.CubeRotater.RotateCubeAround_Z_axis(ANTI_CLOCKWISE)
                End If
        End Select

    End Sub

End Class
