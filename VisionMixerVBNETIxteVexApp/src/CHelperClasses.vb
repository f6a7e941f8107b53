' Defines three small holder classes that store their constructor arguments in public fields and
' return only their display name from ToString. Each constructor copies its arguments straight
' into fields with no checks, so null strings are kept as given. Text conversions such as list
' displays show just the name.
Imports VelneLor
Class COutputDevInfo
    Public m_nType As Integer
    Public m_sDevice As String
    Public m_nOutput As Integer
    Public m_strName As String

    Public Sub New( _
    ByVal _nType As Integer, _
    ByVal _sDevice As String, _
    ByVal _nOutput As Integer, _
    ByVal _strName As String)

        m_nType = _nType
        m_sDevice = _sDevice
        m_nOutput = _nOutput
        m_strName = _strName

    End Sub 'New

    ''' <summary>
    ''' Two entries with the same name look identical when shown as text, even if their type, device
    ''' or output differ.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return (m_strName)
    End Function 'ToString

End Class 'COutputDevInfo


Class CResInfo
    Public m_nWidth As UInteger
    Public m_nHeight As Integer
    Public m_nAspectX As Short
    Public m_nAspectY As Short
    Public m_dblFps As Double
    Public m_eInterlace As eVM_Interlace
    Public m_strName As String

    ''' <summary>
    ''' The fifth argument is the interlace mode and the sixth the frame rate, the reverse of the
    ''' field order above, so callers must follow this parameter order.
    ''' </summary>
    Public Sub New( _
    ByVal _nWidth As UInteger, _
    ByVal _nHeight As Integer, _
    ByVal _nAspectX As Short, _
    ByVal _nAspectY As Short, _
    ByVal _eInterlace As eVM_Interlace, _
    ByVal _dblFps As Double, _
    ByVal _strName As String)

        m_nWidth = _nWidth
        m_nHeight = _nHeight
        m_nAspectX = _nAspectX
        m_nAspectY = _nAspectY
        m_eInterlace = _eInterlace
        m_dblFps = _dblFps
        m_strName = _strName

    End Sub 'New

    Public Overrides Function ToString() As String
        Return (m_strName)
    End Function 'ToString

End Class 'CResInfo

Class CTransInfo
    Public m_sName As String
    Public m_sTransString As String

    Public Sub New(ByVal _sName As String, ByVal _sTransInfo As String)
        m_sName = _sName
        m_sTransString = _sTransInfo
    End Sub 'New

    ''' <summary>
    ''' Only the name is returned; the transition string is never part of the text form.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return (m_sName)
    End Function 'ToString

End Class 'CTransInfo
