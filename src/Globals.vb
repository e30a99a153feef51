' Keeps process-wide state in shared members: the last-used room and layout inputs, printer
' settings, an open SQL transaction and the parts of a connection string. It also has helpers that
' read and write string values under one per-user registry key. The private constructor means no
' instance is ever created, so every form reads and writes the same values. CheckRegExists tells
' whether the key exists and CreateRegistryHive makes it and seeds its defaults.
' WriteRegistryEntry and GetRegistryEntry then set and read single values in it; writing before
' the key exists returns False.
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Win32
Public NotInheritable Class Globals
    ''' <summary>
    ''' All three are plain strings, the welcome flag included, matching the string values
    ''' CreateRegistryHive seeds into the registry ("1" for Welcome, empty for UNITS and LH).
    ''' </summary>
    Private Shared mUnits, mLH, bWelcome As String
    ''' <summary>
    ''' ConnectionString joins these parts in the order password, persist flag, user, catalog,
    ''' source, inserting each as stored.
    ''' </summary>
    Private Shared mDataSource, mCatalog, mUID, mPWD, mPersistSecInfo As String
    Private Shared mRootDir As String
    Private Shared mAppName As String
    Private Shared mForms As Collection
    ''' <summary>
    ''' ParseKey splits composite keys at this text, so a key part that itself contains this text
    ''' would be split there.
    ''' </summary>
    Private Shared mKEY_SEPERATOR As String = "ABCD-1232-2423-4242"
    ''' <summary>
    ''' The Last values are kept as strings for the whole session; nothing in this class converts or
    ''' checks them.
    ''' </summary>
    Private Shared mLastLength As String
    Private Shared mLastWidth As String
    Private Shared mLastHeight As String
    Private Shared mLastSpeaker As String
    Private Shared mLastLayout As String
    Private Shared mLastSquare As String
    Private Shared mLastHex As String
    Private Shared mPrtSettings As Printing.PrinterSettings
    Public Shared Property PrintSettings() As Printing.PrinterSettings
        Get
            Return mPrtSettings
        End Get
        Set(ByVal Value As Printing.PrinterSettings)
            mPrtSettings = Value
        End Set
    End Property
    Public Shared Property LastLength() As String
        Get
            Return mLastLength
        End Get
        Set(ByVal Value As String)
            mLastLength = Value
        End Set
    End Property
    Public Shared Property LastWidth() As String
        Get
            Return mLastWidth
        End Get
        Set(ByVal Value As String)
            mLastWidth = Value
        End Set
    End Property
    Public Shared Property LastHeight() As String
        Get
            Return mLastHeight
        End Get
        Set(ByVal Value As String)
            mLastHeight = Value
        End Set
    End Property
    Public Shared Property LastSpeaker() As String
        Get
            Return mLastSpeaker
        End Get
        Set(ByVal Value As String)
            mLastSpeaker = Value
        End Set
    End Property
    Public Shared Property LastLayout() As String
        Get
            Return mLastLayout
        End Get
        Set(ByVal Value As String)
            mLastLayout = Value
        End Set
    End Property
    Public Shared Property LastSquare() As String
        Get
            Return mLastSquare
        End Get
        Set(ByVal Value As String)
            mLastSquare = Value
        End Set
    End Property
    Public Shared Property LastHex() As String
        Get
            Return mLastHex
        End Get
        Set(ByVal Value As String)
            mLastHex = Value
        End Set
    End Property
    Public Shared Property ShowWelcome() As String
        Get
            Return (bWelcome)
        End Get
        Set(ByVal Value As String)
            bWelcome = Value
        End Set
    End Property
    Public Shared Property Units() As String
        Get
            Return (mUnits)
        End Get
        Set(ByVal Value As String)
            mUnits = Value
        End Set
    End Property
    Public Shared Property LH() As String
        Get
            Return (mLH)
        End Get
        Set(ByVal Value As String)
            mLH = Value
        End Set
    End Property
    ''' <summary>
    ''' Opens the key read-only just to test for it; a missing key comes back as Nothing, so the
    ''' handle is closed only when the open succeeds.
    ''' </summary>
    Public Shared Function CheckRegExists() As Boolean
        Dim subkey As RegistryKey = Registry.CurrentUser
        subkey = subkey.OpenSubKey("Software\\JBLPRO_EVDAZA\\")
        If subkey Is Nothing Then
            Return False
        Else
            subkey.Close()
            Return True
        End If
    End Function
    ''' <summary>
    ''' Returns an empty string both when the key is missing and when the named value is absent; a
    ''' non-string value comes back through ToString. After CreateRegistryHive,
    ''' GetRegistryEntry("Welcome") gives "1".
    ''' </summary>
    Public Shared Function GetRegistryEntry(ByVal SubKey As String) As String
        Dim regKey As RegistryKey = Registry.CurrentUser
        regKey = regKey.OpenSubKey("Software\\JBLPRO_EVDAZA\\")
        If regKey Is Nothing Then
            Return ""
        Else
            GetRegistryEntry = regKey.GetValue(SubKey, "").ToString
            regKey.Close()
        End If
    End Function
    ''' <summary>
    ''' CreateSubKey opens the key when it already exists, so every call resets UNITS and LH to
    ''' empty and Welcome to "1", overwriting what was stored. RtnErr is cleared first and gets the
    ''' exception message only on failure.
    ''' </summary>
    Public Shared Function CreateRegistryHive(ByRef RtnErr As String) As Boolean
        Dim blnRtn As Boolean
        Dim subkey As RegistryKey = Registry.CurrentUser
        Dim Pathkey As RegistryKey = Registry.CurrentUser
        Try
            blnRtn = True
            RtnErr = ""
            subkey = subkey.CreateSubKey("Software\\JBLPRO_EVDAZA\\")
            Pathkey = Pathkey.OpenSubKey("Software\\JBLPRO_EVDAZA\\", True)
            subkey.SetValue("UNITS", "")
            subkey.SetValue("LH", "")
            subkey.SetValue("Welcome", "1")
            Dim security As New System.Security.AccessControl.RegistrySecurity()
            ' If setting this rule on the key throws, the values written above stay in place. The
            ' call only returns False with the message in RtnErr. The rule grants full control to the
            ' current user, not to every account. A platform without Windows accounts or access rules
            ' on the registry (Mono) skips the rule and keeps the key as written.
            Dim rule As New System.Security.AccessControl.RegistryAccessRule(Environment.UserDomainName & "\" & Environment.UserName, System.Security.AccessControl.RegistryRights.FullControl, System.Security.AccessControl.AccessControlType.Allow)
            ' The account name not mapping to an account is ignored here as well; any other error
            ' from applying the rule falls through to the outer Catch.
            Try
                security.SetAccessRule(rule)
                subkey.SetAccessControl(security)
            Catch ex As System.Security.Principal.IdentityNotMappedException
            Catch ex As PlatformNotSupportedException
            End Try
            Pathkey.Close()
            subkey.Close()
        Catch ex As Exception
            blnRtn = False
            RtnErr = ex.Message
        End Try
        Return blnRtn
    End Function
    ''' <summary>
    ''' OpenSubKey returns Nothing when the key does not exist, so SetValue then throws and the
    ''' method returns False with the message in rtnErr; CreateRegistryHive must have run first.
    ''' </summary>
    Public Shared Function WriteRegistryEntry(ByVal SubKey As String, ByVal SubValue As String, ByRef rtnErr As String) As Boolean
        Dim regKey As RegistryKey = Registry.CurrentUser
        Dim blnRtn As Boolean
        Try
            blnRtn = True
            rtnErr = ""
            regKey = regKey.OpenSubKey("Software\\JBLPRO_EVDAZA\\", True)
            regKey.SetValue(SubKey, SubValue)
            regKey.Close()
        Catch ex As Exception
            blnRtn = False
            rtnErr = ex.Message
        End Try
        Return blnRtn
    End Function
     ''' <summary>
     ''' Built anew on each read; unset parts give empty values, e.g. "Password=;Persist Security
     ''' Info=;User ID=;Initial Catalog=;Data Source=;".
     ''' </summary>
     Public Shared ReadOnly Property ConnectionString() As String
        Get
            Return "Password=" & mPWD & ";Persist Security Info=" & mPersistSecInfo & ";User ID=" & mUID & ";Initial Catalog=" & mCatalog & ";Data Source=" & mDataSource & ";"
        End Get
    End Property
    Private Sub New()
    End Sub
    Public Shared ReadOnly Property AppName() As String
        Get
            Return mAppName
        End Get
    End Property
    Public Shared ReadOnly Property KeySeperator() As String
        Get
            Return (mKEY_SEPERATOR)
        End Get
    End Property

    ''' <summary>
    ''' Splits Key at each separator into PrimaryKeys, filling the caller's array in place; it must
    ''' have at least one more element than there are separators. For Key = "A" &amp; sep &amp; "B"
    ''' &amp; sep &amp; "C" the loop writes "A" and "B", then the tail "C" goes in element 2. A key
    ''' without a separator fills only element 0, and a trailing separator leaves an empty last
    ''' element.
    ''' </summary>
    Public Shared Sub ParseKey(ByVal Key As String, ByVal PrimaryKeys() As String)
        Dim intStart As Integer = -1
        Dim intCount As Integer = 0
        intStart = Key.IndexOf(KeySeperator)
        While intStart <> -1
            PrimaryKeys(intCount) = Key.Substring(0, intStart)
            ' Dropping the found part plus the separator makes the next IndexOf start at the
            ' following part.
            Key = Key.Remove(0, PrimaryKeys(intCount).Length + KeySeperator.Length)
            intCount += 1
            intStart = Key.IndexOf(KeySeperator)
        End While

        PrimaryKeys(intCount) = Key
    End Sub

    ''' <summary>
    ''' One transaction slot shared by the whole process; this class only stores it, so starting,
    ''' committing and disposing it is up to the caller.
    ''' </summary>
    Private Shared _Transaction As SqlTransaction = Nothing
    Public Shared Property Transaction() As SqlTransaction
        Get
            Return _Transaction
        End Get
        Set(ByVal Value As SqlTransaction)
            _Transaction = Value
        End Set
    End Property
End Class
