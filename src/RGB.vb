' Holds a color as three single-precision red, green and blue components.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Tao.OpenGl

''' <summary>
''' Sequential layout keeps the fields in R, G, B order in memory.
''' </summary>
<StructLayout(LayoutKind.Sequential)>
Public Structure RGB
    Public R As Single
    Public G As Single
    Public B As Single
End Structure
