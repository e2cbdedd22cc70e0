' Stand-in for the VB6 compatibility library's FixedLengthString, which is not to be had here.
' Only what the program calls: New(length) and Value, a string always that many characters long.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    Public Class FixedLengthString
        Private ReadOnly m_Length As Integer
        Private m_Value As String

        Public Sub New(ByVal MaxLength As Integer)
            m_Length = MaxLength
            m_Value = Space(MaxLength)
        End Sub

        ''' <summary>
        ''' A longer value is cut to the length, a shorter one padded with spaces.
        ''' </summary>
        Public Property Value() As String
            Get
                Return m_Value
            End Get
            Set(ByVal value As String)
                m_Value = Left(value & Space(m_Length), m_Length)
            End Set
        End Property
    End Class
End Namespace
