''' <summary>
''' Direction that SearchResultsForm.FindNthSpace looks for spaces: 0 = Before, 1 = After.
''' </summary>
Public Enum FindWhat
    Before = 0
    After = 1
End Enum
