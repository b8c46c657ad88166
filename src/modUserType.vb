' Shared value types: sampling status, operator records, control-code positions with a check
' value, and logger information in which PsInfo_t holds an array of LogFileInfo_t, each carrying a
' LogFileDataInfo_t, alongside MeasureData_t for one timed CO2, temperature and humidity reading.
' Option Strict On forbids implicit narrowing conversions here.
Option Strict On
Option Explicit On



Friend Module modUserType

#Region "システム情報のユーザ型宣言"

    Public Enum EnumSampleStatus
        mcSAMPLE_NONE = 0
        mcSAMPLE_BUSY
        mcSAMPLE_STOP
        mcSAMPLE_FINISH
        mcSAMPLE_ERROR_STOP
    End Enum

    Structure OperatorInfo_t
        ''' <summary>
        ''' Collection is a reference type, so copies of this structure share one collection, and
        ''' the field stays Nothing until assigned.
        ''' </summary>
        Dim OperatorNames As Collection
        Dim OperatorRegCount As Short
        Dim LastOperator As String
    End Structure

    Structure CtrlPos_t
        Dim STX As Short
        Dim ETX As Short
        Dim EOT As Short
    End Structure
    Structure CommFormat_t
        Dim OKFlag As Boolean
        Dim CtrlPos As CtrlPos_t
        Dim Bcc As Short
    End Structure
    Structure DustCoefs_t
        Dim Dust As Short
        Dim a As Single
        Dim b As Single
    End Structure
#End Region

#Region "PsInfo_t用ユーザ型宣言"

    Structure PsInfo_t
        Dim Version As String
        Dim LogFileCount As Integer
        Dim LogInterval As Integer
        Dim K_Value As Single
        Dim Clock As String
        ''' <summary>
        ''' Array fields start as Nothing and need ReDim or assignment before use; copies of the
        ''' structure share the same array.
        ''' </summary>
        Dim LogFileInfo() As LogFileInfo_t
    End Structure

    Friend Structure LogFileInfo_t
        Dim FileName As String
        Dim LogFileData As LogFileDataInfo_t
        Dim ConstructionName As String
        Dim MeasureLocation As String
        Dim MeasureCompany As String
        Dim Person As String
        Dim Comment() As String
    End Structure

    Friend Structure LogFileDataInfo_t
        Dim StartDateTime As Date
        Dim EndDateTime As Date
        Dim LogDataCount As Long
        Dim LogInterval As Integer
        Dim K_Value As Single
    End Structure

    Structure MeasureData_t
        Dim MeasureDateTime As Date
        Dim Co2 As Integer
        Dim Temp As Single
        Dim Humi As Single
    End Structure

#End Region

End Module
