''' <summary>
''' Kinds of output preset; CustomMode is the one the user sets in FormSettingPreset.
''' </summary>
Public Enum DefaultProfile
    CustomMode
End Enum
