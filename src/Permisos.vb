''' <summary>
''' Codes of the protected functions that Seguro asks a password for (modMaster.5 Seguridad).
''' </summary>
Public Enum Permisos As Short
    AumentarODisminuirPrecios = 36
End Enum
