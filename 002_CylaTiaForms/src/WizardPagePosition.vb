''' <summary>
''' Placement a WizardPage reports through its Position property; the base page returns Centre.
''' </summary>
Public Enum WizardPagePosition
    Centre
    CentreVertically
    CentreHorizontally
    Fill
End Enum
