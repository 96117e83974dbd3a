' Stand-in for Excel's interop enums (Microsoft.Office.Interop.Excel), used because Excel is not available on this machine: only the members the program uses, with Excel's values.
Public Enum XlBordersIndex
    xlEdgeLeft = 7
    xlEdgeTop = 8
    xlEdgeBottom = 9
    xlEdgeRight = 10
End Enum

Public Enum XlLineStyle
    xlContinuous = 1
End Enum

Public Enum XlBorderWeight
    xlThin = 2
    xlMedium = -4138
End Enum

Public Enum XlColorIndex
    xlColorIndexAutomatic = -4105
End Enum

Public Enum XlPasteType
    xlPasteAll = -4104
    xlPasteFormats = -4122
End Enum

Public Enum XlPasteSpecialOperation
    xlPasteSpecialOperationNone = -4142
End Enum

Public Enum XlHAlign
    xlHAlignLeft = -4131
End Enum

Public Enum XlVAlign
    xlVAlignBottom = -4107
End Enum

Public Enum Constants
    xlContext = -5002
End Enum
