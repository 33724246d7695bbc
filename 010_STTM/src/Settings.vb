''' <summary>
''' Holds the English and Gurmukhi font sizes as plain read-write Short values; nothing here checks
''' their range, and both stay zero until assigned.
''' </summary>
Public Class Settings
    Private pEngFontSize As Short
    Private pGurmukhiFontSize As Short

    Public Property EnglishFontSize() As Short
        Get
            Return pEngFontSize
        End Get
        Set(ByVal Value As Short)
            pEngFontSize = Value
        End Set
    End Property
    Public Property GurmukhiFontSize() As Short
        Get
            Return pGurmukhiFontSize
        End Get
        Set(ByVal Value As Short)
            pGurmukhiFontSize = Value
        End Set
    End Property

End Class
