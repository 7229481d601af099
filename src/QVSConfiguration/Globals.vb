''' <summary>
''' What the QVS programs share: their configuration, the caption of their message boxes and the
''' operator's colours.
''' </summary>
Public Module Globals

    Public Const AppTitle As String = "QVS Service Controller"

    ''' <summary>
    ''' The configuration held in QVSConfig.xml in the program's own folder. It is read afresh on
    ''' each call, so what the services or an earlier change wrote is always seen.
    ''' </summary>
    Public Function Config() As QVSConfig
        Return New QVSConfig(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "QVSConfig.xml"))
    End Function

    ''' <summary>
    ''' Gives back the operator's configured background and text colours. A colour that is not
    ''' configured keeps the value passed in.
    ''' </summary>
    Public Sub CreateColourValue(ByRef backColour As Color, ByRef foreColour As Color)
        Dim settings As QVSConfig = Config()

        If settings.Colour("BackColour") <> "" Then backColour = ColorTranslator.FromHtml(settings.Colour("BackColour"))
        If settings.Colour("ForeColour") <> "" Then foreColour = ColorTranslator.FromHtml(settings.Colour("ForeColour"))
    End Sub
End Module
