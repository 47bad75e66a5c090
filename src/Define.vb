'<!-- Name         :	Define -->
'<!-- Description  :	Define Module Or Class -->

Public Class Define

#Region " Enums " '------------------------------------------------------------

    Public Enum IconSizeType
        Small
        Large
    End Enum
#End Region

End Class
