''' <summary>
''' Variables del programa que comparten frmMain y aEncoder.
''' </summary>
Module Globales
    ' Archivos que frmMain pone en cola para convertir; aEncoder_Load los lee de 1 a Count.
    Public pendientes As New Collection
    ' True mientras hay archivos en cola que aEncoder aún no ha cargado.
    Public faltan As Boolean
    ' La unidad del PSP elegida en frmMain ("nada" sin unidad).
    Public disco As String
End Module
