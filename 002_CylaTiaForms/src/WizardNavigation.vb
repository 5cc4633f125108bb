''' <summary>
''' Targets for moving through a wizard: the first, previous, next or last page.
''' </summary>
Public Enum WizardNavigation
    FirstPage
    PreviousPage
    NextPage
    LastPage
End Enum
