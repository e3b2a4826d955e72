''' <summary>
''' A plug-in's settings sheet: ReadData fills it from the plug-in's settings file, SaveData writes
''' it back.
''' </summary>
Public Interface IPropertySheet
    Sub ReadData()
    Sub SaveData()
End Interface

''' <summary>
''' The control that plug-in sheets inherit; the program docks it in its settings panel.
''' </summary>
Public Class PropertySheetEnvelope
    Inherits UserControl
End Class
