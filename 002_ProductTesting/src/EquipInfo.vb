''' <summary>
''' Holds one module's settings as public fields that callers read and write directly, with no logic
''' of its own; Integer fields start at zero.
''' </summary>
Public Class EquipInfo

    ''' <summary>
    ''' ModID, ModName and ModRealName have no initializer, so they are Nothing until set, whereas
    ''' the other strings start empty.
    ''' </summary>
    Public ModID As String
    Public ModName As String
    Public ModRealName As String
    Public ModuleStr As String = ""
    Public ModBtlstr As String = ""
    Public ModBtlStrSearch As String = ""
    Public ModVerfyStrSearch As String = ""
    Public ModbtlIndex As Integer = 0
    Public ModVerfyStr As String = ""
    Public ModVerfyIndex As Integer
    Public ModProtrolstr As String = ""
    Public ModProtrolIndex As Integer = 0
    Public Lushu As String = ""
    Public LSDZJ As Integer

    ''' <summary>
    ''' »»ÌáÈ¡Õ¾¶Ô²é¿î/Éý¼¶¿î 0°æ±¾/039/068/069±àÂë¿î
    ''' </summary>
    Public ProtocolType As Integer

End Class
