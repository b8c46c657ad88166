''' <summary>
''' Shared state of every screen: the logger's info, the loaded or downloaded log, the settings
''' kept in the registry and the counters of the link.
''' </summary>
Module modData

    Structure SetData_t
        Dim Person As String
        Dim Co2StdGas As Single
    End Structure

    Public PsInfo As PsInfo_t
    Public LogFileInfo As LogFileInfo_t
    Public MeasureData() As MeasureData_t
    Public EditMeasureData() As MeasureData_t

    Public GraphParentForm As UserDefine.enumFORM
    Public Graph_DataSet As DataSet

    ' Co2StdGas starts at the lowest reference gas that the calibration window takes (400 ppm),
    ' so a fresh registry loads a value that its spin box accepts.
    Public SetData As SetData_t = New SetData_t With {.Co2StdGas = 400}
    Public OperatorInfo As OperatorInfo_t
    Public SystemPassword As String
    Public DataSaveFolder As String

    Public RetryCount As Short
    Public LogDataGetCount As Integer

End Module
