''' <summary>
''' Rod materials. The members keep the order of the program's own enMaterial (Stahl, Duplexstahl,
''' Edelstahl), because the configuration compares values of both enums with each other.
''' </summary>
Public Enum enMaterial
    Stahl
    Duplexstahl
    Edelstahl
End Enum
