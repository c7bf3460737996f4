' Reads and writes named values in the appSettings section of the application's configuration
' file. Each getter reads the value through ConfigurationManager, converting the text implicitly
' for the Integer properties, and each setter goes through SetConfigValue, which saves the file
' and makes the next read return the new value. The numeric setters and those for KeepJob and
' SerialPort trim the text before saving, while MainConnection, CodLanguage and DesLanguage are
' stored as given.
Imports System.Configuration
Public Class clsParametri

    ''' <summary>
    ''' Saves one setting to the executable's configuration file and makes it visible to later
    ''' ConfigurationManager.AppSettings reads.
    ''' </summary>
    Private Sub SetConfigValue(ByVal Key As String, ByVal value As String)
        Dim config = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        ' The key must already exist: Settings(Key) returns Nothing for an unknown key, and
        ' setting Value on it then throws.
        config.AppSettings.Settings(Key).Value = value
        ' Modified mode writes only changed parts, and the True flag forces the save even when
        ' nothing is marked as changed.
        config.Save(ConfigurationSaveMode.Modified, True)
        ConfigurationManager.RefreshSection("appSettings")
        ' Mono's RefreshSection does nothing and keeps the configuration it read first. Dropping it
        ' makes the next read load the saved file, as RefreshSection does on .NET (where the field
        ' is not found and nothing happens).
        Dim csField As Reflection.FieldInfo = GetType(ConfigurationManager).GetField("configSystem", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        ' The field and the object it holds are checked separately because either can be absent,
        ' and then nothing further is changed.
        If csField IsNot Nothing Then
            Dim cs As Object = csField.GetValue(Nothing)
            If cs IsNot Nothing Then
                Dim cfgField As Reflection.FieldInfo = cs.GetType.GetField("cfg", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                If cfgField IsNot Nothing Then cfgField.SetValue(cs, Nothing)
            End If
        End If
    End Sub

    Public Property MainConnection() As String
        Get
            ' A missing key makes AppSettings return Nothing, and ToString on it throws a
            ' NullReferenceException.
            Return ConfigurationManager.AppSettings("MainConnection").ToString
        End Get
        Set(ByVal value As String)
            SetConfigValue("MainConnection", value)
        End Set
    End Property

    Public Property KeepJob() As String
        Get
            Return ConfigurationManager.AppSettings("KeepJob").ToString
        End Get
        Set(ByVal value As String)
            SetConfigValue("KeepJob", value.ToString.Trim)
        End Set
    End Property

    Public Property PCAddress() As Integer
        Get
            ' The text converts implicitly to Integer, so "12" yields 12 while a non-numeric value
            ' such as "abc" throws InvalidCastException.
            Return ConfigurationManager.AppSettings("PCAddress").ToString
        End Get
        Set(ByVal value As Integer)
            SetConfigValue("PCAddress", value.ToString.Trim)
        End Set
    End Property

    Public Property DevAddress() As Integer
        Get
            Return ConfigurationManager.AppSettings("DevAddress").ToString
        End Get
        Set(ByVal value As Integer)
            SetConfigValue("DevAddress", value.ToString.Trim)
        End Set
    End Property


    Public Property BaudRate() As Integer
        Get
            Return ConfigurationManager.AppSettings("BaudRate").ToString
        End Get
        Set(ByVal value As Integer)
            SetConfigValue("BaudRate", value.ToString.Trim)
        End Set
    End Property


    Public Property SerialPort() As String
        Get
            ' Unlike the other getters this one calls no ToString, so a missing key returns
            ' Nothing instead of throwing.
            Return ConfigurationManager.AppSettings("SerialPort")
        End Get
        Set(ByVal value As String)
            SetConfigValue("SerialPort", value.Trim)
        End Set
    End Property


    Public Property IdLanguage() As Integer
        Get
            Return ConfigurationManager.AppSettings("IdLanguage").ToString
        End Get
        Set(ByVal value As Integer)
            SetConfigValue("IdLanguage", value.ToString.Trim)
        End Set
    End Property


    Public Property CodLanguage() As String
        Get
            Return ConfigurationManager.AppSettings("CodLanguage").ToString
        End Get
        Set(ByVal value As String)
            SetConfigValue("CodLanguage", value)
        End Set
    End Property


    Public Property DesLanguage() As String
        Get
            Return ConfigurationManager.AppSettings("DesLanguage").ToString
        End Get
        Set(ByVal value As String)
            SetConfigValue("DesLanguage", value)
        End Set
    End Property


    Public Property ComTimeout() As Integer
        Get
            Return ConfigurationManager.AppSettings("ComTimeout").ToString
        End Get
        Set(ByVal value As Integer)
            SetConfigValue("ComTimeout", value.ToString.Trim)
        End Set
    End Property


    Public Property CellForce() As Integer
        Get
            Return ConfigurationManager.AppSettings("CellForce").ToString
        End Get
        Set(ByVal value As Integer)
            SetConfigValue("CellForce", value.ToString.Trim)
        End Set
    End Property


    Public Property ClampDelay() As Integer
        Get
            Return ConfigurationManager.AppSettings("ClampDelay").ToString
        End Get
        Set(ByVal value As Integer)
            SetConfigValue("ClampDelay", value.ToString.Trim)
        End Set
    End Property


    Public Property Elongation() As Integer
        Get
            Return ConfigurationManager.AppSettings("Elongation").ToString
        End Get
        Set(ByVal value As Integer)
            SetConfigValue("Elongation", value.ToString.Trim)
        End Set
    End Property

    Public Property LastJob() As Integer
        Get
            Return ConfigurationManager.AppSettings("LastJob").ToString
        End Get
        Set(ByVal value As Integer)
            SetConfigValue("LastJob", value.ToString.Trim)
        End Set
    End Property

End Class
