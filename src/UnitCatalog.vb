''' <summary>
''' The unit tables: the arrays that the two unit converters
''' (FrmUnits, FrmUnits22) and Utilities.LoadUnitTables fill and read. The forms fill them in their
''' own BuildUnitConvertor; this file only declares them.
''' </summary>
Namespace Global.UnitCatalog

    ''' <summary>One unit of a FrmUnits22 table: its name, its count per one base unit, a note.</summary>
    Public Structure UnitEntry
        Public UnitName As String
        Public ConversionFactor As Double
        Public UnitComment As String
    End Structure

    ''' <summary>One unit of a FrmUnits table: its name, its count per one base unit, a note.</summary>
    Public Structure UnitConvertorEntry
        Public sUnit As String
        Public dValue As Double
        Public sDescript As String
    End Structure

    ''' <summary>One unit of Utilities.LoadUnitTables: its symbol and its size in the SI unit.</summary>
    Public Structure UnitSymbolFactor
        Public Symbol As String
        Public Factor As Double
    End Structure

    Public Module UnitTables
        Public dbUnitConvertorData() As UnitConvertorEntry
        Public dbUnitConvertorData2() As UnitConvertorEntry
        Public dbUnitConvertorData3() As UnitConvertorEntry
        Public dbUnitConvertorData4() As UnitConvertorEntry
        Public dbUnitConvertorData5() As UnitConvertorEntry
        Public dbUnitConvertorData6() As UnitConvertorEntry

        Public FLUnits() As UnitEntry
        Public AreaUnits() As UnitEntry
        Public VolumeUnits() As UnitEntry
        Public MassUnits() As UnitEntry
        Public AccUnits() As UnitEntry
        Public TimeUnits() As UnitEntry

        Public LengthUnits() As UnitSymbolFactor
        Public ForceUnits() As UnitSymbolFactor
    End Module

End Namespace
