''' <summary>
''' Shows minimum, mean and maximum of discharge, baseflow and BFI index; the main window fills the
''' grid.
''' </summary>
Public Class Long_term_Statistic
End Class
