''' <summary>
''' The dwFlags of SHOpenFolderAndSelectItems; callers pass None.
''' </summary>
Friend Enum FolderSelectFlags As UInteger
    None = 0
End Enum
