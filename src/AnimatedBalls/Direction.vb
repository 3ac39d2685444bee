' Names eight directions, valued 0 to 7 in order: four straight, then four diagonals.
Namespace AnimatedBalls
    Public Enum Direction
        LEFT
        RIGHT
        UP
        DOWN
        UP_LEFT
        UP_RIGHT
        DOWN_LEFT
        DOWN_RIGHT
    End Enum
End Namespace
