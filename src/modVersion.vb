''' <summary>
''' Holds version constants: Major is text, while Minor and Revision are 32-bit integers.
''' </summary>
Friend Module modVersion
    Public Const Major As String = "2.5"
    Public Const Minor As Int32 = 32
    Public Const Revision As Int32 = 16240
End Module
