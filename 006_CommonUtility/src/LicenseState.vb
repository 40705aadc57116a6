''' <summary>
''' Two license states: Unlicensed is the default value zero, then Licensed.
''' </summary>
Friend Enum LicenseState
    Unlicensed
    Licensed
End Enum
