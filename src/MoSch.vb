''' <summary>
''' Declares program-wide settings with no logic of their own: a DaysOfTheWeek enumeration numbered
''' Sunday = 0 to Saturday = 6, the same order as .NET's DayOfWeek, a Version_Type enumeration with
''' MyVersion to hold the current one, product fields and Boolean flags. ISTrial and every Access_
''' flag start True and ClickLink starts False, and they keep those values until other code assigns
''' them.
''' </summary>
Module MoSch
    Enum DaysOfTheWeek
        Sunday = 0
        Monday = 1
        Tuesday = 2
        Wednesday = 3
        Thursday = 4
        Friday = 5
        Saturday = 6
    End Enum
    Enum Version_Type
        Advanced = 0
        Standard = 1
        Basic = 2
        Trial = 3
    End Enum

    Public MyVersion As Version_Type
    Public ProductCode As String
    Public EncodeNum As Int16

    Public ISTrial As Boolean = True
    Public ClickLink As Boolean = False

    ' *** Access_ Variables To Catch All Access To Forms ***
    Public Access_Insurance As Boolean = True
    Public Access_ExpCat As Boolean = True
    Public Access_Providers As Boolean = True
    Public Access_XRay As Boolean = True
    Public Access_Follow As Boolean = True
    Public Access_Events As Boolean = True
    Public Access_Expenses As Boolean = True
    Public Access_Purchases As Boolean = True
    Public Access_Dispense As Boolean = True
    Public Access_Returnus As Boolean = True
    Public Access_Profit As Boolean = True
    Public Access_Suppliers As Boolean = True
    Public Access_Referrals As Boolean = True
    Public Access_ProdCat As Boolean = True
    Public Access_Products As Boolean = True
    Public Access_PatMedical As Boolean = True
    Public Access_Pres As Boolean = True
    Public Access_Invoices As Boolean = True
    Public Access_Treatments As Boolean = True

End Module
