' Stand-in for the Krypton toolkit's palette and menu enumerations: only the members that the
' project's designers and code set. The stand-in draws no palettes, so most are only stored.

Public Enum PaletteBackStyle
    ControlToolBar
    PanelStandalone
End Enum

Public Enum PaletteRelativeAlign
    Near
    Center
    Far
End Enum

Public Enum PaletteTrackBarSize
    Small
End Enum

Public Enum PaletteModeManager
    Office2010Silver
End Enum

Public Enum SeparatorStyle
    HighProfile
End Enum

Public Enum KryptonContextMenuPositionH
    Left
    Right
End Enum

Public Enum KryptonContextMenuPositionV
    Below
End Enum
