Imports System.Exception
Imports System.Math
Imports Aldenor.Calculation
Imports Aldenor.Communication
Imports Aldenor.Controls
Imports Aldenor.Data
Imports Aldenor.Localization.Localization

Partial Public Class uctWaterAssemblyPartSelectionV3
    Inherits DalvirixPartSelector

End Class
