' Stand-in for the engine's ADEW.CARenderingStyle COM class: the settings that shape the values a
' table hands out. NumberAsText, FullPrecision and StringQuotes are applied by CATable.
Namespace ADEW
    Public Class CARenderingStyle
        Public Property GeneralExpression As Boolean
        Public Property NumberAsText As Boolean
        Public Property FullPrecision As Boolean
        Public Property ReferenceAsText As Boolean
        Public Property NewLineAsCRLF As Boolean
        Public Property PictureAsText As Boolean
        Public Property DateTimeAsReal As Boolean
        ''' <summary>0 none, 1 single, 2 double.</summary>
        Public Property StringQuotes As Integer
        ''' <summary>0 identifier, 1 CAObject, 2 title, 3 sentence case.</summary>
        Public Property HandleFormat As Integer

        Friend Function Copy() As CARenderingStyle
            Return CType(MemberwiseClone(), CARenderingStyle)
        End Function
    End Class
End Namespace
