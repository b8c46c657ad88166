''' <summary>
''' Enumerations numbering a data state and two forms, each starting from zero.
''' </summary>
Module UserDefine

    Public Enum enumDATAFLAG
        DATA_NONE = 0
        DATA_GET
        DATA_SAVED
    End Enum

    Public Enum enumFORM
        FORM_MAIN = 0
        FORM_FILE_MANAGE
    End Enum

End Module
