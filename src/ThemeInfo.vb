' Holds the file, color scheme and size names of the active visual style and fills them through
' uxtheme's GetCurrentThemeName. CurrentTheme builds new padded buffers on every read and calls
' the API. It then cuts each result at its first null character with NullTrim, or throws when the
' call does not return S_OK.
Imports System.Runtime.InteropServices

Public Structure ThemeInfo
    Private Const S_OK As Integer = 0
    Private Declare Unicode Function GetCurrentThemeName Lib "uxtheme.dll" ( _
    ByVal pszThemeFileName As String, ByVal dwMaxNameChars As Integer, _
    ByVal pszColorBuff As String, ByVal cchMaxColorChars As Integer, _
    ByVal pszSizeBuff As String, ByVal cchMaxSizeChars As Integer) _
    As Integer

#Region " Properties "
    Private m_FileName As String
    Public Property FileName() As String
        Get
            Return m_FileName
        End Get
        Set(ByVal value As String)
            m_FileName = value
        End Set
    End Property
    Private m_ColorSchemeName As String
    Public Property ColorSchemeName() As String
        Get
            Return m_ColorSchemeName
        End Get
        Set(ByVal value As String)
            m_ColorSchemeName = value
        End Set
    End Property
    Private m_SizeName As String
    Public Property SizeName() As String
        Get
            Return m_SizeName
        End Get
        Set(ByVal value As String)
            m_SizeName = value
        End Set
    End Property
#End Region

    Public Overrides Function ToString() As String
        Return "FileName={" & FileName & _
        "} ColorSchemeName={" & ColorSchemeName & _
        "} SizeName={" & SizeName & "}"
    End Function

    ''' <summary>
    ''' Each read calls into uxtheme again, so nothing is cached between reads.
    ''' </summary>
    Public Shared ReadOnly Property CurrentTheme() As ThemeInfo
        Get
            Dim RetVal As Integer
            Dim Info As New ThemeInfo
            ' 256 spaces match the 256 passed as each maximum character count. The other two
            ' fields start from this same padded string.
            Info.FileName = Space(256)
            Info.ColorSchemeName = Info.FileName
            Info.SizeName = Info.FileName

            RetVal = GetCurrentThemeName(Info.FileName, 256, _
              Info.ColorSchemeName, 256, Info.SizeName, 256)
            ' Only S_OK (0) counts as success. Any other return value becomes a generic Exception,
            ' and the code itself is not kept.
            If (RetVal = S_OK) Then
                Info.FileName = NullTrim(Info.FileName)
                Info.ColorSchemeName = NullTrim(Info.ColorSchemeName)
                Info.SizeName = NullTrim(Info.SizeName)
                Return Info
            Else : Throw New Exception( _
              "An error occured when attempting to get theme info.")
            End If
        End Get
    End Property

    Private Shared Function NullTrim(ByVal Text As String) As String
        ' InStr is 1-based, so "aero.msstyles" followed by a null gives 14, and Left$ keeps 13
        ' characters. With no null present, InStr returns 0 and Left$ receives -1, which raises an
        ' ArgumentException.
        Return Left$(Text, InStr(Text, vbNullChar) - 1)
    End Function
End Structure
