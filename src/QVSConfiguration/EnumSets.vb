''' <summary>
''' The job parameters that callers read and set by name. Each name is also the attribute that
''' holds the value in QVSConfig.xml.
''' </summary>
Namespace EnumSets

    Public Enum DataJobParams
        Enabled
        Target
        Suspended
    End Enum

    Public Enum ImageJobParams
        Suspended
    End Enum
End Namespace
