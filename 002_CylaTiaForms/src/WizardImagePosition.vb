''' <summary>
''' Placement options for a wizard image: on the left, on top, or not shown.
''' </summary>
Public Enum WizardImagePosition
    Left
    Top
    None
End Enum
