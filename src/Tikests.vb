''' <summary>
''' Width of the kitchen order ticket that PrtComanda chooses from the model: Preitem is the
''' 40-column ticket and Estandar the 32-column one.
''' </summary>
Public Enum Tikests As Integer
    Preitem = 0
    Estandar = 1
End Enum
