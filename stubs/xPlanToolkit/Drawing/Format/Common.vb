' Part of the stand-in for the maker's xPlanToolkit UI toolkit.
Namespace Drawing.Format.Common

    ''' <summary>The kinds of value a feature can hold.</summary>
    Public Enum Value
        Text = 0
        Number = 1
        Currency = 2
        [Date] = 3
        [Boolean] = 4
        List = 5
    End Enum

End Namespace
