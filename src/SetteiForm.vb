' Holds the designer-declared controls of a settings form and adds two helpers for storing and
' reading settings in an INI file through the ANSI Win32 profile-string functions. GetIni and
' PutIni both take a section name, key name and file path, so a value written by PutIni is read
' back by GetIni with the same three arguments.
Partial Public Class SetteiForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that event handlers elsewhere in the partial class can attach to
    ''' these controls with Handles clauses.
    ''' </summary>
    Friend WithEvents TestTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TestTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TestRadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents TestRadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents ImgButton3 As System.Windows.Forms.Button
    Friend WithEvents TextWindowRadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents WindowYHosei As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents WindowXHosei As System.Windows.Forms.TextBox
    Friend WithEvents DefaultfontButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents SaikaiOnseiButton As System.Windows.Forms.Button
    Friend WithEvents KaisiOnseiButton As System.Windows.Forms.Button
    Friend WithEvents MuteCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents PlusButton01 As System.Windows.Forms.Button
    Friend WithEvents MinusButton01 As System.Windows.Forms.Button
    Friend WithEvents Zougen01 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TextWindowHeightLabel As System.Windows.Forms.Label
    Friend WithEvents TextWindowTopLabel As System.Windows.Forms.Label
    Friend WithEvents DefaultSizeButton As System.Windows.Forms.Button
    Friend WithEvents DefaultYButton01 As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Zougen02 As System.Windows.Forms.TextBox
    Friend WithEvents MinusButton02 As System.Windows.Forms.Button
    Friend WithEvents PlusButton02 As System.Windows.Forms.Button
    Friend WithEvents Text1TopLabel As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Text2TopLabel As System.Windows.Forms.Label
    Friend WithEvents DefaultYButton02 As System.Windows.Forms.Button
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Zougen03 As System.Windows.Forms.TextBox
    Friend WithEvents MinusButton03 As System.Windows.Forms.Button
    Friend WithEvents PlusButton03 As System.Windows.Forms.Button
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents VolTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DebugLabel As System.Windows.Forms.Label
    Friend WithEvents DebugCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents KobetsuButton As System.Windows.Forms.Button

    ''' <summary>
    ''' A Declare without an Ansi or Unicode modifier marshals strings as ANSI, matching the "A"
    ''' entry point; the call returns nonzero on success.
    ''' </summary>
    Public Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" _
        Alias "WritePrivateProfileStringA" (ByVal lpAppName As String, _
                                            ByVal lpKeyName As String, _
                                            ByVal lpString As String, _
                                            ByVal lpFileName As String) As Int32

    ''' <summary>
    ''' The value is copied into lpReturnedString, whose capacity in characters is nSize; if the key
    ''' is absent, lpDefault is copied instead, and the return value is the number of characters
    ''' copied, not counting the terminating null.
    ''' </summary>
    Public Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" _
        Alias "GetPrivateProfileStringA" (ByVal lpAppName As String, _
                                          ByVal lpKeyName As String, _
                                          ByVal lpDefault As String, _
                                          ByVal lpReturnedString As String, _
                                          ByVal nSize As Int32, _
                                          ByVal lpFileName As String) As Int32

    ''' <summary>
    ''' Gets its result by letting the API fill a fixed buffer and cutting it at the first null
    ''' character; values longer than 254 characters come back truncated.
    ''' </summary>
    Public Function GetIni(ByVal ApName As String, ByVal KeyName As String, ByVal Defaults As String, ByVal Filename As String) As String
        Dim str As String

        ' The API writes into the string passed to it, so the buffer must be allocated before the
        ' call.
        str = Space$(255)
        GetPrivateProfileString(ApName, KeyName, Defaults, str, Len(str), Filename)
        ' For the value "abc" the buffer begins "abc" followed by a null, so InStr returns 4 and
        ' Left keeps 3 characters; for an empty value InStr returns 1 and the result is an empty
        ' string.
        Return Strings.Left(str, InStr(str, vbNullChar) - 1)
    End Function

    ''' <summary>
    ''' Writes the value under the given section and key, creating the section or file when needed;
    ''' the API's success flag is discarded, so a failed write is not reported to the caller.
    ''' </summary>
    Public Sub PutIni(ByVal ApName As String, ByVal KeyName As String, ByVal Param As String, ByVal Filename As String)
        WritePrivateProfileString(ApName, KeyName, Param, Filename)
    End Sub
End Class
