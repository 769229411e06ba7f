' Stand-in for FastReport.Utils: the preview style the designer sets.
Namespace FastReport.Utils

    Public Enum UIStyle
        VistaGlass
    End Enum

End Namespace
