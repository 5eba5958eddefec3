' Stand-in for the two members of the VB6 compatibility library (Microsoft.VisualBasic.Compatibility)
' that the library uses; that assembly can't be had under Mono. It is compiled into the library.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>A string of a fixed number of characters, as VB6's String * n.</summary>
    Friend Class FixedLengthString
        Private ReadOnly m_iMaxChars As Integer
        Private m_szValue As String

        Public Sub New(ByVal MaxChars As Integer)
            m_iMaxChars = MaxChars
            m_szValue = New String(ControlChars.NullChar, MaxChars)
        End Sub

        ''' <summary>The string; a value assigned is padded with spaces or cut to the fixed length.</summary>
        Public Property Value() As String
            Get
                Return m_szValue
            End Get
            Set(ByVal Value As String)
                If Value Is Nothing Then Value = ""
                If Value.Length > m_iMaxChars Then
                    m_szValue = Value.Substring(0, m_iMaxChars)
                Else
                    m_szValue = Value.PadRight(m_iMaxChars)
                End If
            End Set
        End Property
    End Class

    Friend Module Support
        ''' <summary>Gives a copy of the array handed to it.</summary>
        Public Function CopyArray(ByVal Source As Array) As Array
            Return DirectCast(Source.Clone(), Array)
        End Function
    End Module

End Namespace
