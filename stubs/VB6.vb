' Stand-in for Microsoft.VisualBasic.Compatibility (the VB6 compatibility library), which can't
' be had here: only the members that this project calls.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module VB6Functions

        ' Hands on to the run-time library's Format.
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Format = Strings.Format(Expression, Style)
        End Function

        ' 1 pixel = 15 twips (96 dpi).
        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            TwipsToPixelsX = X / 15
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            PixelsToTwipsX = X * 15
        End Function

    End Module

    ' A string that always holds Length characters: padded with spaces or cut.
    Public Class FixedLengthString

        Private m_Length As Integer
        Private m_Value As String

        Public Sub New(ByVal Length As Integer)
            m_Length = Length
            Value = Nothing
        End Sub

        Public Property Value() As String
            Get
                Value = m_Value
            End Get
            Set(ByVal Text As String)
                m_Value = Strings.Left(Text & Space(m_Length), m_Length)
            End Set
        End Property

    End Class

End Namespace
