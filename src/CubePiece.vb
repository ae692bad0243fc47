' Ties one 3D model of a cube piece to the position slot it occupies, and turns both together. A
' caller sets the model and the starting PieceLocation, then calls one of the three axis methods
' with a signed angle. Each of these builds a fresh axis rotation, animates it from 0 to that
' angle over 200 ms, and appends it to a transform group that holds every turn made so far. Right
' after starting the animation, the matching table moves PieceLocation one quarter-turn step in
' the direction given by the angle's sign. The slot therefore changes at once, while the picture
' is still moving.
Imports System.Windows.Media.Animation
Imports System.Windows.Media.Media3D

Public Class CubePiece

    ''' <summary>
    ''' The model being turned; it must be assigned before the first rotation, because every turn
    ''' writes its Transform.
    ''' </summary>
    Public piece As ModelVisual3D
    ''' <summary>
    ''' Centre of every rotation; this class never assigns it, so it stays at the default origin
    ''' (0,0,0) and each axis passes through that point.
    ''' </summary>
    Private axisPoint As Point3D
    ''' <summary>
    ''' Replaced on each turn, so earlier rotations keep their own rotation objects, and a new
    ''' animation does not disturb their held end angles.
    ''' </summary>
    Private axisAngleRtn3D As AxisAngleRotation3D
    ''' <summary>
    ''' Like rotateTx3D, it holds only the latest turn's object; nothing in this class reads either
    ''' one after RotateAroundAxis returns.
    ''' </summary>
    Private dblAnimation As DoubleAnimation
    Private rotateTx3D As RotateTransform3D
    ''' <summary>
    ''' Accumulator of all turns. Children are composed in the order they were added, so the piece's
    ''' pose is the first turn followed by each later one, all about the fixed world axes rather
    ''' than the piece's own turned axes.
    ''' </summary>
    Private tx3dGroup As New Transform3DGroup
    Private Const ROTATION_TIME As Double = 200   ' rotation time in milliseconds
    '***************************************************************************

    Private _PieceLocation As PieceLocations
    ''' <summary>
    ''' Slot the piece currently occupies. The caller sets the start value, and the three
    ''' ChangeLocation methods move it one step per turn.
    ''' </summary>
    Friend Property PieceLocation() As PieceLocations
        Get
            Return _PieceLocation
        End Get
        Set(ByVal value As PieceLocations)
            _PieceLocation = value
        End Set
    End Property
    '***************************************************************************

    Private Sub RotateAroundAxis(ByVal angle As Double)
        ' axisAngleRtn3D must already hold the new axis, which is why each public axis method
        ' assigns it before calling here.
        rotateTx3D = New RotateTransform3D(axisAngleRtn3D, axisPoint)
        ' Animates from the current Angle, which the caller set to 0, to the given angle. A call
        ' with 90 sweeps 0 to 90 degrees in 200 ms. HoldEnd keeps 90 after the animation ends;
        ' without it the angle would fall back to its base value 0 and the piece would snap back.
        dblAnimation = New DoubleAnimation(angle, TimeSpan.FromMilliseconds(ROTATION_TIME), FillBehavior.HoldEnd)
        ' The animation runs on the WPF timing system after this call returns, so the caller goes
        ' on to update PieceLocation before the turn is visibly finished.
        axisAngleRtn3D.BeginAnimation(AxisAngleRotation3D.AngleProperty, dblAnimation)
        ' Appending rather than replacing keeps every earlier turn applied; the group grows by one
        ' child per call.
        tx3dGroup.Children.Add(rotateTx3D)
        ' Assigning the same group again on later turns keeps the piece pointing at the
        ' accumulator; on the first turn this is what attaches it.
        piece.Transform = tx3dGroup
    End Sub
    '***************************************************************************

    Sub RotateAround_X_axis(ByVal angle As Double)
        ' Nothing as a Double is 0, so the new rotation starts at 0 degrees and the piece shows no
        ' jump before the animation begins.
        axisAngleRtn3D = New AxisAngleRotation3D(New Vector3D(1.0, 0.0, 0.0), Nothing)
        RotateAroundAxis(angle)
        ' The location is updated from the angle's sign only, so this step has to follow every
        ' visual turn for the slot to stay in line with the model.
        ChangeLocationOnXaxisRotation(angle)
    End Sub
    '***************************************************************************

    Sub RotateAround_Y_axis(ByVal angle As Double)
        ' Same sequence as the X turn, with a unit axis along Y through axisPoint.
        axisAngleRtn3D = New AxisAngleRotation3D(New Vector3D(0.0, 1.0, 0.0), Nothing)
        RotateAroundAxis(angle)
        ChangeLocationOnYaxisRotation(angle)
    End Sub
    '***************************************************************************

    Sub RotateAround_Z_axis(ByVal angle As Double)
        ' Same sequence as the X turn, with a unit axis along Z through axisPoint.
        axisAngleRtn3D = New AxisAngleRotation3D(New Vector3D(0.0, 0.0, 1.0), Nothing)
        RotateAroundAxis(angle)
        ChangeLocationOnZaxisRotation(angle)
    End Sub
    '***************************************************************************

    Private Sub ChangeLocationOnXaxisRotation(ByVal angle As Double)
        ' Only the sign of angle picks the table. Any positive value moves one step forward, and
        ' zero or a negative value moves one step back, whatever the size. Each call therefore
        ' counts as one quarter turn: four positive calls take FUR to FDR, BDR, BUR and back to
        ' FUR.
        If angle > 0 Then
            ' Each group of eight below forms two four-step cycles, here FUR, FDR, BDR, BUR and
            ' RU, FR, RD, BR.
            Select Case PieceLocation
                Case PieceLocations.FUR
                    PieceLocation = PieceLocations.FDR
                Case PieceLocations.RU
                    PieceLocation = PieceLocations.FR
                Case PieceLocations.BUR
                    PieceLocation = PieceLocations.FUR
                Case PieceLocations.BR
                    PieceLocation = PieceLocations.RU
                Case PieceLocations.BDR
                    PieceLocation = PieceLocations.BUR
                Case PieceLocations.RD
                    PieceLocation = PieceLocations.BR
                Case PieceLocations.FDR
                    PieceLocation = PieceLocations.BDR
                Case PieceLocations.FR
                    PieceLocation = PieceLocations.RD
                '-----------------------
                Case PieceLocations.FU
                    PieceLocation = PieceLocations.FD
                Case PieceLocations.UC
                    PieceLocation = PieceLocations.FC
                Case PieceLocations.BU
                    PieceLocation = PieceLocations.FU
                Case PieceLocations.BC
                    PieceLocation = PieceLocations.UC
                Case PieceLocations.BD
                    PieceLocation = PieceLocations.BU
                Case PieceLocations.DC
                    PieceLocation = PieceLocations.BC
                Case PieceLocations.FD
                    PieceLocation = PieceLocations.BD
                Case PieceLocations.FC
                    PieceLocation = PieceLocations.DC
                '------------------------
                Case PieceLocations.FUL
                    PieceLocation = PieceLocations.FDL
                Case PieceLocations.LU
                    PieceLocation = PieceLocations.FL
                Case PieceLocations.BUL
                    PieceLocation = PieceLocations.FUL
                Case PieceLocations.BL
                    PieceLocation = PieceLocations.LU
                Case PieceLocations.BDL
                    PieceLocation = PieceLocations.BUL
                Case PieceLocations.LD
                    PieceLocation = PieceLocations.BL
                Case PieceLocations.FDL
                    PieceLocation = PieceLocations.BDL
                Case PieceLocations.FL
                    PieceLocation = PieceLocations.LD
                ' RC and LC map to themselves. With no Case Else, any value that is not matched
                ' also keeps its location, as RC and LC do in the Else table.
                Case PieceLocations.RC, PieceLocations.LC
            End Select
        Else
            ' Exact inverse of the positive table. FUR goes to BUR here and the positive table
            ' sends BUR back to FUR, so a +90 then -90 pair restores the slot.
            Select Case PieceLocation
                Case PieceLocations.FUR
                    PieceLocation = PieceLocations.BUR
                Case PieceLocations.RU
                    PieceLocation = PieceLocations.BR
                Case PieceLocations.BUR
                    PieceLocation = PieceLocations.BDR
                Case PieceLocations.BR
                    PieceLocation = PieceLocations.RD
                Case PieceLocations.BDR
                    PieceLocation = PieceLocations.FDR
                Case PieceLocations.RD
                    PieceLocation = PieceLocations.FR
                Case PieceLocations.FDR
                    PieceLocation = PieceLocations.FUR
                Case PieceLocations.FR
                    PieceLocation = PieceLocations.RU
                    '------------------
                Case PieceLocations.FU
                    PieceLocation = PieceLocations.BU
                Case PieceLocations.UC
                    PieceLocation = PieceLocations.BC
                Case PieceLocations.BU
                    PieceLocation = PieceLocations.BD
                Case PieceLocations.BC
                    PieceLocation = PieceLocations.DC
                Case PieceLocations.BD
                    PieceLocation = PieceLocations.FD
                Case PieceLocations.DC
                    PieceLocation = PieceLocations.FC
                Case PieceLocations.FD
                    PieceLocation = PieceLocations.FU
                Case PieceLocations.FC
                    PieceLocation = PieceLocations.UC
                    '------------------
                Case PieceLocations.FUL
                    PieceLocation = PieceLocations.BUL
                Case PieceLocations.LU
                    PieceLocation = PieceLocations.BL
                Case PieceLocations.BUL
                    PieceLocation = PieceLocations.BDL
                Case PieceLocations.BL
                    PieceLocation = PieceLocations.LD
                Case PieceLocations.BDL
                    PieceLocation = PieceLocations.FDL
                Case PieceLocations.LD
                    PieceLocation = PieceLocations.FL
                Case PieceLocations.FDL
                    PieceLocation = PieceLocations.FUL
                Case PieceLocations.FL
                    PieceLocation = PieceLocations.LU
            End Select
        End If   ' If angle > 0
        '*****************************************************************
    End Sub

    Private Sub ChangeLocationOnYaxisRotation(ByVal angle As Double)
        ' Same scheme for Y: a positive turn cycles FUL, FUR, BUR, BUL and FU, RU, BU, LU.
        If angle > 0 Then
            Select Case PieceLocation
                Case PieceLocations.FUL
                    PieceLocation = PieceLocations.FUR
                Case PieceLocations.FU
                    PieceLocation = PieceLocations.RU
                Case PieceLocations.FUR
                    PieceLocation = PieceLocations.BUR
                Case PieceLocations.RU
                    PieceLocation = PieceLocations.BU
                Case PieceLocations.BUR
                    PieceLocation = PieceLocations.BUL
                Case PieceLocations.BU
                    PieceLocation = PieceLocations.LU
                Case PieceLocations.BUL
                    PieceLocation = PieceLocations.FUL
                Case PieceLocations.LU
                    PieceLocation = PieceLocations.FU
                    '------------------
                Case PieceLocations.FL
                    PieceLocation = PieceLocations.FR
                Case PieceLocations.FC
                    PieceLocation = PieceLocations.RC
                Case PieceLocations.FR
                    PieceLocation = PieceLocations.BR
                Case PieceLocations.RC
                    PieceLocation = PieceLocations.BC
                Case PieceLocations.BR
                    PieceLocation = PieceLocations.BL
                Case PieceLocations.BC
                    PieceLocation = PieceLocations.LC
                Case PieceLocations.BL
                    PieceLocation = PieceLocations.FL
                Case PieceLocations.LC
                    PieceLocation = PieceLocations.FC
                    '--------------------
                Case PieceLocations.FDL
                    PieceLocation = PieceLocations.FDR
                Case PieceLocations.FD
                    PieceLocation = PieceLocations.RD
                Case PieceLocations.FDR
                    PieceLocation = PieceLocations.BDR
                Case PieceLocations.RD
                    PieceLocation = PieceLocations.BD
                Case PieceLocations.BDR
                    PieceLocation = PieceLocations.BDL
                Case PieceLocations.BD
                    PieceLocation = PieceLocations.LD
                Case PieceLocations.BDL
                    PieceLocation = PieceLocations.FDL
                Case PieceLocations.LD
                    PieceLocation = PieceLocations.FD
                ' UC is listed with no action, and DC appears in neither Y table, so both keep
                ' their slot.
                Case PieceLocations.UC
            End Select
        Else
            ' Inverse of the positive Y table; for example, FUR to FUL here undoes FUL to FUR.
            Select Case PieceLocation
                Case PieceLocations.FUL
                    PieceLocation = PieceLocations.BUL
                Case PieceLocations.FU
                    PieceLocation = PieceLocations.LU
                Case PieceLocations.FUR
                    PieceLocation = PieceLocations.FUL
                Case PieceLocations.RU
                    PieceLocation = PieceLocations.FU
                Case PieceLocations.BUR
                    PieceLocation = PieceLocations.FUR
                Case PieceLocations.BU
                    PieceLocation = PieceLocations.RU
                Case PieceLocations.BUL
                    PieceLocation = PieceLocations.BUR
                Case PieceLocations.LU
                    PieceLocation = PieceLocations.BU
                    '------------------------------
                Case PieceLocations.FL
                    PieceLocation = PieceLocations.BL
                Case PieceLocations.FC
                    PieceLocation = PieceLocations.LC
                Case PieceLocations.FR
                    PieceLocation = PieceLocations.FL
                Case PieceLocations.RC
                    PieceLocation = PieceLocations.FC
                Case PieceLocations.BR
                    PieceLocation = PieceLocations.FR
                Case PieceLocations.BC
                    PieceLocation = PieceLocations.RC
                Case PieceLocations.BL
                    PieceLocation = PieceLocations.BR
                Case PieceLocations.LC
                    PieceLocation = PieceLocations.BC
                    '----------------------------------
                Case PieceLocations.FDL
                    PieceLocation = PieceLocations.BDL
                Case PieceLocations.FD
                    PieceLocation = PieceLocations.LD
                Case PieceLocations.FDR
                    PieceLocation = PieceLocations.FDL
                Case PieceLocations.RD
                    PieceLocation = PieceLocations.FD
                Case PieceLocations.BDR
                    PieceLocation = PieceLocations.FDR
                Case PieceLocations.BD
                    PieceLocation = PieceLocations.RD
                Case PieceLocations.BDL
                    PieceLocation = PieceLocations.BDR
                Case PieceLocations.LD
                    PieceLocation = PieceLocations.BD
            End Select
        End If   ' If angle > 0
        '****************************************************************
    End Sub

    Private Sub ChangeLocationOnZaxisRotation(ByVal angle As Double)
        ' A positive Z turn cycles FUL, FDL, FDR, FUR and FU, FL, FD, FR.
        If angle > 0 Then
            Select Case PieceLocation
                Case PieceLocations.FUL
                    PieceLocation = PieceLocations.FDL
                Case PieceLocations.FU
                    PieceLocation = PieceLocations.FL
                Case PieceLocations.FUR
                    PieceLocation = PieceLocations.FUL
                Case PieceLocations.FR
                    PieceLocation = PieceLocations.FU
                Case PieceLocations.FDR
                    PieceLocation = PieceLocations.FUR
                Case PieceLocations.FD
                    PieceLocation = PieceLocations.FR
                Case PieceLocations.FDL
                    PieceLocation = PieceLocations.FDR
                Case PieceLocations.FL
                    PieceLocation = PieceLocations.FD
                    '--------------------
                Case PieceLocations.LU
                    PieceLocation = PieceLocations.LD
                Case PieceLocations.UC
                    PieceLocation = PieceLocations.LC
                Case PieceLocations.RU
                    PieceLocation = PieceLocations.LU
                Case PieceLocations.RC
                    PieceLocation = PieceLocations.UC
                Case PieceLocations.RD
                    PieceLocation = PieceLocations.RU
                Case PieceLocations.DC
                    PieceLocation = PieceLocations.RC
                Case PieceLocations.LD
                    PieceLocation = PieceLocations.RD
                Case PieceLocations.LC
                    PieceLocation = PieceLocations.DC
                    '----------------------------
                Case PieceLocations.BUL
                    PieceLocation = PieceLocations.BDL
                Case PieceLocations.BU
                    PieceLocation = PieceLocations.BL
                Case PieceLocations.BUR
                    PieceLocation = PieceLocations.BUL
                Case PieceLocations.BR
                    PieceLocation = PieceLocations.BU
                Case PieceLocations.BDR
                    PieceLocation = PieceLocations.BUR
                Case PieceLocations.BD
                    PieceLocation = PieceLocations.BR
                Case PieceLocations.BDL
                    PieceLocation = PieceLocations.BDR
                Case PieceLocations.BL
                    PieceLocation = PieceLocations.BD
                ' FC and BC are the positions a Z turn leaves in place; the empty case states that
                ' explicitly.
                Case PieceLocations.FC, PieceLocations.BC

            End Select
        Else
            ' Inverse of the positive Z table; for example, FDL goes back to FUL, undoing FUL to
            ' FDL.
            Select Case PieceLocation
                Case PieceLocations.FUL
                    PieceLocation = PieceLocations.FUR
                Case PieceLocations.FU
                    PieceLocation = PieceLocations.FR
                Case PieceLocations.FUR
                    PieceLocation = PieceLocations.FDR
                Case PieceLocations.FR
                    PieceLocation = PieceLocations.FD
                Case PieceLocations.FDR
                    PieceLocation = PieceLocations.FDL
                Case PieceLocations.FD
                    PieceLocation = PieceLocations.FL
                Case PieceLocations.FDL
                    PieceLocation = PieceLocations.FUL
                Case PieceLocations.FL
                    PieceLocation = PieceLocations.FU
                    '----------------------------
                Case PieceLocations.LU
                    PieceLocation = PieceLocations.RU
                Case PieceLocations.UC
                    PieceLocation = PieceLocations.RC
                Case PieceLocations.RU
                    PieceLocation = PieceLocations.RD
                Case PieceLocations.RC
                    PieceLocation = PieceLocations.DC
                Case PieceLocations.RD
                    PieceLocation = PieceLocations.LD
                Case PieceLocations.DC
                    PieceLocation = PieceLocations.LC
                Case PieceLocations.LD
                    PieceLocation = PieceLocations.LU
                Case PieceLocations.LC
                    PieceLocation = PieceLocations.UC
                    '------------------------------
                Case PieceLocations.BUL
                    PieceLocation = PieceLocations.BUR
                Case PieceLocations.BU
                    PieceLocation = PieceLocations.BR
                Case PieceLocations.BUR
                    PieceLocation = PieceLocations.BDR
                Case PieceLocations.BR
                    PieceLocation = PieceLocations.BD
                Case PieceLocations.BDR
                    PieceLocation = PieceLocations.BDL
                Case PieceLocations.BD
                    PieceLocation = PieceLocations.BL
                Case PieceLocations.BDL
                    PieceLocation = PieceLocations.BUL
                Case PieceLocations.BL
                    PieceLocation = PieceLocations.BU
            End Select
        End If  ' If angle > 0
        '******************************************************************
    End Sub

End Class
