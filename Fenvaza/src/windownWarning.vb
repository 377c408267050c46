''' <summary>
''' State of the stock warning (NurseWarning): whether one is open, whether the idle check has run,
''' and the counts last shown (near expiry, expired, near out of stock, out of stock).
''' </summary>
Module windownWarning
    Public form_on As Boolean
    Public idle_waring As Boolean
    Public ganhethan_ As Integer
    Public dahethan_ As Integer
    Public ganhetSL_ As Integer
    Public dahetSL_ As Integer
    Public formWarning As NurseWarning
End Module
