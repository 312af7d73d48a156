''' <summary>
''' The module is Friend, so even its Public constants are visible only inside this assembly.
''' They are used without the module name.
''' </summary>
Friend Module modConstant
    Friend Const MODE_INTERNAL As String = "IRE01"
    Friend Const MODE_EXTERNAL As String = "GER01"
    Friend Const MODE_FENRAVEX As String = "KA_BF"
    Friend Const MODE_BRANONEX As String = "KA_VA"
    Friend Const MODE_SKV_NIL_COMMISSION As String = "SKV_NC"
    Friend Const MODE_SKV_HIGH_VOLUME As String = "SKV_HV"
    Friend Const MODE_IXBEREL As String = "IXBEREL"
    Friend Const MODE_ERROR As String = "ERROR"

    ' Value for the webdocs check
    Friend Const _WEBDOCSPARAMKEY_ As String = "WEBDOCSLASTCHECKED"

    ''''''''''''''''''''''''''''''''''''''''''''''''
    ' Windows system constants.
    ''''''''''''''''''''''''''''''''''''''''''''''''
    Public Const LOCALE_SCURRENCY As Integer = &H14 ' local monetary symbol

    Public Const STR_DEFAULT = "default:"


    ''' <summary>
    ''' Both date formats are day-first with a four-digit year but use different separators.
    ''' Text in one format fails an exact parse with the other.
    ''' </summary>
    Public Const EDIT_DATE_FORMAT As String = "dd-MM-yyyy" 'edit dates format used for date controls

    Public Const STD_DATE_FORMAT As String = "dd.MM.yyyy"   'standard dates format

    Public Const BLANK_DATE As String = "00:00:00" ' date which is evaluated to a blank date

    Public Const RELEASE_DATE As String = "01/2020" ' Release Date

    ' Messaging Title for All MessageBoxes
    Public Const MESSAGE_TITLE As String = "SyraNor"

    '' Virtual Key Codes
    Public Const VB_CtrlV As Integer = &H16

    '' UI Constants
    Public Const ZEROPERCENT As String = "0 %"


End Module
