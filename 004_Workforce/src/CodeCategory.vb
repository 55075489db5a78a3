''' <summary>
''' The category of a code: the id of its row in the Codes table, 1 to 13 (CodeItem.GetItems lists
''' them with their captions). The callers give the values as numbers, so only the unset value has
''' a name here.
''' </summary>
Friend Enum CodeCategory
    None = 0
End Enum
