' Turns slices of the 3D cube, or the whole cube, by handing an angle to each affected piece. The
' constructor builds a list that pairs every PieceLocation with one cubie element of the main
' window, and every later call reads that list. Each layer method keeps the pieces whose
' PieceLocation matches that layer at the moment of the call and calls the piece's own rotation
' about the layer's axis. U, E and D use the Y axis, R, M and L use the X axis, and F, S and B use
' the Z axis. The whole-cube methods skip the filter and rotate every piece.
Option Strict On
Imports System.Windows.Media.Media3D

''' <summary>
''' Holds no angle or turn state of its own. The angle passed in goes straight through to each
''' piece, so the caller sets direction and size; Scrambler, for example, passes -90 or 90.
''' </summary>
Public Class Rotater
    ''' <summary>
    ''' One entry per piece location, 26 in all: 9 in the up layer, 8 in the middle layer and 9 in
    ''' the down layer, with no piece for the cube's core.
    ''' </summary>
    Private cubePieces As List(Of CubePiece)
    ''' <summary>
    ''' Supplies the cubie elements and is read only while the list is built.
    ''' </summary>
    Private mainWin As MainWindow

    ''' <summary>
    ''' The window's cubie elements must already exist, because CreatePiecesList reads them straight
    ''' away.
    ''' </summary>
    Public Sub New(ByRef win As MainWindow)
        mainWin = win
        cubePieces = New List(Of CubePiece)
        CreatePiecesList()
    End Sub

    ''' <summary>
    ''' Adds the pieces in the same order as the PieceLocations enum, so each piece's list position
    ''' equals its starting location's number (FUL at 0 through DC at 25). Each location is used
    ''' exactly once.
    ''' </summary>
    Private Sub CreatePiecesList()
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.FUL, .piece = mainWin.WGO_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.FU, .piece = mainWin.WG_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.FUR, .piece = mainWin.WGR_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.RU, .piece = mainWin.WR_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.BUR, .piece = mainWin.WRB_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.BU, .piece = mainWin.WB_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.BUL, .piece = mainWin.WBO_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.LU, .piece = mainWin.WO_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.UC, .piece = mainWin.WC_Cubie})

        ' The middle layer has only eight pieces because the centre of the cube has no location or
        ' piece.
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.FL, .piece = mainWin.GO_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.FC, .piece = mainWin.GC_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.FR, .piece = mainWin.GR_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.RC, .piece = mainWin.RC_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.BR, .piece = mainWin.RB_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.BC, .piece = mainWin.BC_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.BL, .piece = mainWin.BO_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.LC, .piece = mainWin.OC_Cubie})

        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.FDL, .piece = mainWin.YGO_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.FD, .piece = mainWin.YG_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.FDR, .piece = mainWin.YGR_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.RD, .piece = mainWin.YR_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.BDR, .piece = mainWin.YRB_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.BD, .piece = mainWin.YB_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.BDL, .piece = mainWin.YBO_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.LD, .piece = mainWin.YO_Cubie})
        cubePieces.Add(New CubePiece With {.PieceLocation = PieceLocations.DC, .piece = mainWin.YC_Cubie})
    End Sub

#Region "LayerRotations"
    ''' <summary>
    ''' Selects the nine up-layer locations: the eight around the edge plus the up centre UC.
    ''' Selection reads PieceLocation at call time, so which pieces turn depends on the locations
    ''' they hold when the method is called.
    ''' </summary>
    Public Sub Rotate_U_Layer(ByVal angle As Double)
        For Each p As CubePiece In cubePieces.Where(Function(c) c.PieceLocation = PieceLocations.FUL Or c.PieceLocation = PieceLocations.FU Or c.PieceLocation = PieceLocations.FUR Or c.PieceLocation = PieceLocations.RU Or
                                                                c.PieceLocation = PieceLocations.BUR Or c.PieceLocation = PieceLocations.BU Or c.PieceLocation = PieceLocations.BUL Or c.PieceLocation = PieceLocations.LU Or
                                                                c.PieceLocation = PieceLocations.UC)

            p.RotateAround_Y_axis(angle)
        Next
    End Sub

    ''' <summary>
    ''' Selects the E slice between U and D: four edge and four centre locations, with no core. It
    ''' turns about the same Y axis as U and D, so the same angle moves it in the same direction as
    ''' those layers.
    ''' </summary>
    Public Sub Rotate_E_Layer(ByVal angle As Double)
        For Each p As CubePiece In cubePieces.Where(Function(c) c.PieceLocation = PieceLocations.FL Or c.PieceLocation = PieceLocations.FC Or c.PieceLocation = PieceLocations.FR Or c.PieceLocation = PieceLocations.RC Or
                                                                c.PieceLocation = PieceLocations.BR Or c.PieceLocation = PieceLocations.BC Or c.PieceLocation = PieceLocations.BL Or c.PieceLocation = PieceLocations.LC
                                                                )

            p.RotateAround_Y_axis(angle)
        Next
    End Sub

    ''' <summary>
    ''' Turns about Y like U. Scrambler passes the opposite sign for a plain D turn than for a plain
    ''' U turn.
    ''' </summary>
    Public Sub Rotate_D_Layer(ByVal angle As Double)
        For Each p As CubePiece In cubePieces.Where(Function(c) c.PieceLocation = PieceLocations.FDL Or c.PieceLocation = PieceLocations.FD Or c.PieceLocation = PieceLocations.FDR Or c.PieceLocation = PieceLocations.RD Or
                                                                c.PieceLocation = PieceLocations.BDR Or c.PieceLocation = PieceLocations.BD Or c.PieceLocation = PieceLocations.BDL Or c.PieceLocation = PieceLocations.LD Or
                                                                c.PieceLocation = PieceLocations.DC)

            p.RotateAround_Y_axis(angle)
        Next
    End Sub

    ''' <summary>
    ''' Selects the nine locations touching the right face, including the right centre RC, and turns
    ''' them about the X axis.
    ''' </summary>
    Public Sub Rotate_R_Layer(ByVal angle As Double)
        For Each p As CubePiece In cubePieces.Where(Function(c) c.PieceLocation = PieceLocations.FUR Or c.PieceLocation = PieceLocations.RU Or c.PieceLocation = PieceLocations.BUR Or c.PieceLocation = PieceLocations.BR Or
                                                                c.PieceLocation = PieceLocations.BDR Or c.PieceLocation = PieceLocations.RD Or c.PieceLocation = PieceLocations.FDR Or c.PieceLocation = PieceLocations.FR Or
                                                                c.PieceLocation = PieceLocations.RC)

            p.RotateAround_X_axis(angle)
        Next
    End Sub

    ''' <summary>
    ''' Selects the M slice between L and R: the front, up, back and down centres and the four edges
    ''' between them.
    ''' </summary>
    Public Sub Rotate_M_Layer(ByVal angle As Double)
        For Each p As CubePiece In cubePieces.Where(Function(c) c.PieceLocation = PieceLocations.FU Or c.PieceLocation = PieceLocations.UC Or c.PieceLocation = PieceLocations.BU Or c.PieceLocation = PieceLocations.BC Or
                                                                c.PieceLocation = PieceLocations.BD Or c.PieceLocation = PieceLocations.DC Or c.PieceLocation = PieceLocations.FD Or c.PieceLocation = PieceLocations.FC
                                                                )

            p.RotateAround_X_axis(angle)
        Next
    End Sub

    ''' <summary>
    ''' Selects the nine locations touching the left face and turns them about the X axis, like R. A
    ''' plain L from Scrambler passes ANTI_CLOCKWISE where a plain R passes CLOCKWISE.
    ''' </summary>
    Public Sub Rotate_L_Layer(ByVal angle As Double)
        For Each p As CubePiece In cubePieces.Where(Function(c) c.PieceLocation = PieceLocations.FUL Or c.PieceLocation = PieceLocations.LU Or c.PieceLocation = PieceLocations.BUL Or c.PieceLocation = PieceLocations.BL Or
                                                                c.PieceLocation = PieceLocations.BDL Or c.PieceLocation = PieceLocations.LD Or c.PieceLocation = PieceLocations.FDL Or c.PieceLocation = PieceLocations.FL Or
                                                                c.PieceLocation = PieceLocations.LC)

            p.RotateAround_X_axis(angle)
        Next
    End Sub

    ''' <summary>
    ''' Selects the back face and turns it about the Z axis, the same axis as F and S.
    ''' </summary>
    Public Sub Rotate_B_Layer(ByVal angle As Double)
        For Each p As CubePiece In cubePieces.Where(Function(c) c.PieceLocation = PieceLocations.BUL Or c.PieceLocation = PieceLocations.BU Or c.PieceLocation = PieceLocations.BUR Or c.PieceLocation = PieceLocations.BR Or
                                                                c.PieceLocation = PieceLocations.BDR Or c.PieceLocation = PieceLocations.BD Or c.PieceLocation = PieceLocations.BDL Or c.PieceLocation = PieceLocations.BL Or
                                                                c.PieceLocation = PieceLocations.BC)

            p.RotateAround_Z_axis(angle)
        Next
    End Sub

    ''' <summary>
    ''' Selects the S slice between F and B: the left, up, right and down centres and the four edges
    ''' between them, eight locations in all.
    ''' </summary>
    Public Sub Rotate_S_Layer(ByVal angle As Double)
        For Each p As CubePiece In cubePieces.Where(Function(c) c.PieceLocation = PieceLocations.LU Or c.PieceLocation = PieceLocations.UC Or c.PieceLocation = PieceLocations.RU Or c.PieceLocation = PieceLocations.RC Or
                                                                c.PieceLocation = PieceLocations.RD Or c.PieceLocation = PieceLocations.DC Or c.PieceLocation = PieceLocations.LD Or c.PieceLocation = PieceLocations.LC)

            p.RotateAround_Z_axis(angle)
        Next
    End Sub

    ''' <summary>
    ''' F, S and B together select all 26 locations exactly once. U, E and D also cover all 26, and
    ''' so do R, M and L.
    ''' </summary>
    Public Sub Rotate_F_Layer(ByVal angle As Double)
        For Each p As CubePiece In cubePieces.Where(Function(c) c.PieceLocation = PieceLocations.FUL Or c.PieceLocation = PieceLocations.FU Or c.PieceLocation = PieceLocations.FUR Or c.PieceLocation = PieceLocations.FR Or
                                                                c.PieceLocation = PieceLocations.FDR Or c.PieceLocation = PieceLocations.FD Or c.PieceLocation = PieceLocations.FDL Or c.PieceLocation = PieceLocations.FL Or
                                                                c.PieceLocation = PieceLocations.FC)

            p.RotateAround_Z_axis(angle)
        Next
    End Sub
#End Region

#Region "CubeRotations"
    ''' <summary>
    ''' Rotates every piece about X with no location filter. This has the same effect as calling the
    ''' R, M and L layer methods with the same angle, since those three together select every
    ''' location once.
    ''' </summary>
    Public Sub RotateCubeAround_X_axis(ByVal angle As Double)
        For Each p As CubePiece In cubePieces
            p.RotateAround_X_axis(angle)
        Next
    End Sub

    ''' <summary>
    ''' Same as U, E and D turned together by one angle.
    ''' </summary>
    Public Sub RotateCubeAround_Y_axis(ByVal angle As Double)
        For Each p As CubePiece In cubePieces
            p.RotateAround_Y_axis(angle)
        Next
    End Sub

    ''' <summary>
    ''' Same as F, S and B turned together by one angle.
    ''' </summary>
    Public Sub RotateCubeAround_Z_axis(ByVal angle As Double)
        For Each p As CubePiece In cubePieces
            p.RotateAround_Z_axis(angle)
        Next
    End Sub
#End Region

End Class
