''' <summary>
''' Groups related option values as enumerations whose members all have explicit nonzero numbers, so
''' a default 0 matches no member.
''' </summary>
Public Enum DSrc
    AccessSS = 1
    Excel = 2
    Text = 3
End Enum
Public Enum Subject
    Employees = 1
    Teams = 2
    TeamMemberships = 3
    Customers = 4
    Sites = 5
    Jobs = 6
    Assignments = 7
End Enum

Public Enum ShadingDirection
    BottomToTop = 1
    LeftToRight = 2
    BottomLeftToTopRight = 3
    BottomRightToTopLeft = 4
End Enum
Public Enum TextOutputType
    FORMATTED = 1
    CSV = 2
    TAB = 3
    HTML = 4
End Enum
Public Enum MailItemType
    Deleted = 5
End Enum
