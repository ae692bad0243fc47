''' <summary>
''' One entry per layer and quarter-turn count, 0 to 3; four quarter turns bring a layer back to
''' where it started.
''' </summary>
Public Enum CubeGroups
    Front_ZeroTurns
    Front_OneTurn
    Front_TwoTurns
    Front_ThreeTurns

    Right_ZeroTurns
    Right_OneTurn
    Right_TwoTurns
    Right_ThreeTurns

    Back_ZeroTurns
    Back_OneTurn
    Back_TwoTurns
    Back_ThreeTurns

    Left_ZeroTurns
    Left_OneTurn
    Left_TwoTurns
    Left_ThreeTurns

    Up_ZeroTurns
    Up_OneTurn
    Up_TwoTurns
    Up_ThreeTurns

    Down_ZeroTurns
    Down_OneTurn
    Down_TwoTurns
    Down_ThreeTurns

    Middle_ZeroTurns
    Middle_OneTurn
    Middle_TwoTurns
    Middle_ThreeTurns

    Equator_ZeroTurns
    Equator_OneTurn
    Equator_TwoTurns
    Equator_ThreeTurns
End Enum

''' <summary>
''' Ordered top layer, middle layer, bottom layer; each layer's ring goes round from front-left
''' before its centre.
''' </summary>
Public Enum PieceLocations
    FUL
    FU
    FUR
    RU
    BUR
    BU
    BUL
    LU
    UC
    FL
    FC
    FR
    RC
    BR
    BC
    BL
    LC
    FDL
    FD
    FDR
    RD
    BDR
    BD
    BDL
    LD
    DC
End Enum

''' <summary>
''' The stickers a swipe can start or end on: the front face, then the right face, row by row
''' from the top.
''' </summary>
Public Enum FaceLocations
    FUL
    FU
    FUR
    FL
    FC
    FR
    FDL
    FD
    FDR

    RUF
    RU
    RUB
    RF
    RC
    RB
    RDF
    RD
    RDB
End Enum

''' <summary>
''' The scramble moves, numbered 0 to 17: a clockwise, an anticlockwise and a half turn of each
''' outer face.
''' </summary>
Public Enum Notations
    F
    F_prime
    F2
    R
    R_prime
    R2
    B
    B_prime
    B2
    L
    L_prime
    L2
    U
    U_prime
    U2
    D
    D_prime
    D2
End Enum
