' Enumerates two ordering directions, ascending and descending, with underlying values 0 and 1.
Imports DevExpress.Data
Public Enum CompareDirection
    ascending
    descending
End Enum
