'<!-- Name         :	Settings -->
'<!-- Compile Info :	Request ----> Define -->
'<!-- Description  :	Settings Module Or Class -->

Public Class Settings
    Private Shared _IconSizeType As Define.IconSizeType = Define.IconSizeType.Small

#Region " Properties " '-------------------------------------------------------

    Public Shared Property IconSizeType() As Define.IconSizeType
        Get
            Return _IconSizeType
        End Get
        Set(ByVal value As Define.IconSizeType)
            _IconSizeType = value
        End Set
    End Property
#End Region

End Class
