Public Enum TodosSiNo
    TODOS
    SI
    NO
End Enum
