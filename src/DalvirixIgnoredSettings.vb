''' <summary>
''' Six Boolean flags kept in the Application section of the INI file object reached through
''' DalvirixGlobals.Current, each under a key equal to its property name. The class holds no state
''' of its own: every get calls ReadBoolean afresh and every set calls WriteEntry at once, so a
''' value assigned here is what the next read of that key returns through the same file object.
''' </summary>
Public Class DalvirixIgnoredSettings

#Region " Ignored Popups "
    Public Shared Property IgnoreZgBracket As Boolean
        Get
            ' False is passed as the default, so a key absent from the file reads as False.
            Return DalvirixGlobals.Current.IniFile.ReadBoolean("Application", "IgnoreZgBracket", False)
        End Get
        Set(value As Boolean)
            ' Boolean.ToString stores the text True or False.
            DalvirixGlobals.Current.IniFile.WriteEntry("Application", "IgnoreZgBracket", value.ToString)
        End Set
    End Property

    Public Shared Property IgnorePipingInfo As Boolean
        Get
            Return DalvirixGlobals.Current.IniFile.ReadBoolean("Application", "IgnorePipingInfo", False)
        End Get
        Set(value As Boolean)
            DalvirixGlobals.Current.IniFile.WriteEntry("Application", "IgnorePipingInfo", value.ToString)
        End Set
    End Property

    Public Shared Property IgnoreNoDiscWarning As Boolean
        Get
            Return DalvirixGlobals.Current.IniFile.ReadBoolean("Application", "IgnoreNoDiscWarning", False)
        End Get
        Set(value As Boolean)
            DalvirixGlobals.Current.IniFile.WriteEntry("Application", "IgnoreNoDiscWarning", value.ToString)
        End Set
    End Property

    Public Shared Property IgnoreConfirmDelete As Boolean
        Get
            Return DalvirixGlobals.Current.IniFile.ReadBoolean("Application", "IgnoreConfirmDelete", False)
        End Get
        Set(value As Boolean)
            DalvirixGlobals.Current.IniFile.WriteEntry("Application", "IgnoreConfirmDelete", value.ToString)
        End Set
    End Property

    Public Shared Property IgnoreFpmLevelChanged As Boolean
        Get
            Return DalvirixGlobals.Current.IniFile.ReadBoolean("Application", "IgnoreFpmLevelChanged", False)
        End Get
        Set(value As Boolean)
            DalvirixGlobals.Current.IniFile.WriteEntry("Application", "IgnoreFpmLevelChanged", value.ToString)
        End Set
    End Property


    Public Shared Property IgnoreValveTagging As Boolean
        Get
            ' Like every getter here, the key string is written out apart from the property name,
            ' so renaming the property leaves the stored key unchanged.
            Return DalvirixGlobals.Current.IniFile.ReadBoolean("Application", "IgnoreValveTagging", False)
        End Get
        Set(value As Boolean)
            DalvirixGlobals.Current.IniFile.WriteEntry("Application", "IgnoreValveTagging", value.ToString)
        End Set
    End Property
#End Region
End Class
