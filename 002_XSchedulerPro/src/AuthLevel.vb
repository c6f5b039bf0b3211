''' <summary>
''' Two access levels: User has value 0 and Admin has value 1; no other values are defined.
''' </summary>
Public Enum AuthLevel

    User = 0
    Admin = 1

End Enum
