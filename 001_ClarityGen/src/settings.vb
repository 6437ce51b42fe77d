''' <summary>
'''     The program's settings, kept in Settings.xml beside the program in one
'''     ClarityGen_Settings row.
''' </summary>
Public Class settings
    Inherits DataSet

    ''' <summary>
    ''' The DataSet name and the table name are the element names in its XML form. This is the same
    ''' shape the tests write to Settings.xml: &lt;settings&gt;&lt;ClarityGen_Settings
    ''' /&gt;&lt;/settings&gt;.
    ''' </summary>
    Public Sub New()
        MyBase.New("settings")
        Tables.Add(New ClarityGen_SettingsDataTable)
    End Sub

    ''' <summary>
    ''' The cast holds because the constructor added this typed table under that name, so rows read
    ''' from it can be taken as ClarityGen_SettingsRow.
    ''' </summary>
    Public ReadOnly Property ClarityGen_Settings() As ClarityGen_SettingsDataTable
        Get
            Return DirectCast(Tables("ClarityGen_Settings"), ClarityGen_SettingsDataTable)
        End Get
    End Property

    ''' <summary>
    ''' Holds the settings row. It has no typed New or Add helpers, but rows made by NewRow or while
    ''' loading XML still come out typed through NewRowFromBuilder.
    ''' </summary>
    Public Class ClarityGen_SettingsDataTable
        Inherits DataTable

        ''' <summary>
        ''' Every column is typed but has no default. An empty &lt;ClarityGen_Settings /&gt; element
        ''' therefore loads as a row whose eleven columns are all DBNull, so each Is...Null function
        ''' returns True and each getter throws.
        ''' </summary>
        Public Sub New()
            MyBase.New("ClarityGen_Settings")
            Columns.Add("Default_Excel_Path", GetType(String))
            Columns.Add("Default_Clarity_Job_Path", GetType(String))
            Columns.Add("Clarity_Template_File", GetType(String))
            Columns.Add("Excel_Template_Settings_File", GetType(String))
            Columns.Add("Job_Prefix", GetType(String))
            Columns.Add("Job_Date_Format", GetType(String))
            Columns.Add("Job_Version_Format", GetType(String))
            Columns.Add("Clarity_Hostname", GetType(String))
            ' The three numeric settings are Integer, so a value in the XML that is not a whole
            ' number cannot be loaded into them.
            Columns.Add("FirstPageNo", GetType(Integer))
            Columns.Add("PageIncrement", GetType(Integer))
            Columns.Add("Clarity_Port_No", GetType(Integer))
        End Sub

        Protected Overrides Function GetRowType() As Type
            Return GetType(ClarityGen_SettingsRow)
        End Function

        ''' <summary>
        ''' Each row the table builds goes through here, which is why rows read from XML can be cast
        ''' to ClarityGen_SettingsRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ClarityGen_SettingsRow(builder)
        End Function
    End Class

    Public Class ClarityGen_SettingsRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public Property Default_Excel_Path() As String
            Get
                ' CStr throws InvalidCastException on DBNull, so read this only after
                ' IsDefault_Excel_PathNull returns False. Each getter in this class has such a
                ' partner.
                Return CStr(Me("Default_Excel_Path"))
            End Get
            Set(ByVal value As String)
                Me("Default_Excel_Path") = value
            End Set
        End Property

        ''' <summary>
        ''' Calls DataRow.IsNull by column name. It returns True while the column holds DBNull, as
        ''' after loading an empty settings element or creating a new row.
        ''' </summary>
        Public Function IsDefault_Excel_PathNull() As Boolean
            Return IsNull("Default_Excel_Path")
        End Function

        Public Property Default_Clarity_Job_Path() As String
            Get
                Return CStr(Me("Default_Clarity_Job_Path"))
            End Get
            Set(ByVal value As String)
                Me("Default_Clarity_Job_Path") = value
            End Set
        End Property

        Public Function IsDefault_Clarity_Job_PathNull() As Boolean
            Return IsNull("Default_Clarity_Job_Path")
        End Function

        Public Property Clarity_Template_File() As String
            Get
                Return CStr(Me("Clarity_Template_File"))
            End Get
            Set(ByVal value As String)
                Me("Clarity_Template_File") = value
            End Set
        End Property

        Public Function IsClarity_Template_FileNull() As Boolean
            Return IsNull("Clarity_Template_File")
        End Function

        Public Property Excel_Template_Settings_File() As String
            Get
                Return CStr(Me("Excel_Template_Settings_File"))
            End Get
            Set(ByVal value As String)
                Me("Excel_Template_Settings_File") = value
            End Set
        End Property

        Public Function IsExcel_Template_Settings_FileNull() As Boolean
            Return IsNull("Excel_Template_Settings_File")
        End Function

        Public Property Job_Prefix() As String
            Get
                Return CStr(Me("Job_Prefix"))
            End Get
            Set(ByVal value As String)
                Me("Job_Prefix") = value
            End Set
        End Property

        Public Function IsJob_PrefixNull() As Boolean
            Return IsNull("Job_Prefix")
        End Function

        Public Property Job_Date_Format() As String
            Get
                Return CStr(Me("Job_Date_Format"))
            End Get
            Set(ByVal value As String)
                Me("Job_Date_Format") = value
            End Set
        End Property

        Public Function IsJob_Date_FormatNull() As Boolean
            Return IsNull("Job_Date_Format")
        End Function

        Public Property Job_Version_Format() As String
            Get
                Return CStr(Me("Job_Version_Format"))
            End Get
            Set(ByVal value As String)
                Me("Job_Version_Format") = value
            End Set
        End Property

        Public Function IsJob_Version_FormatNull() As Boolean
            Return IsNull("Job_Version_Format")
        End Function

        Public Property Clarity_Hostname() As String
            Get
                Return CStr(Me("Clarity_Hostname"))
            End Get
            Set(ByVal value As String)
                Me("Clarity_Hostname") = value
            End Set
        End Property

        Public Function IsClarity_HostnameNull() As Boolean
            Return IsNull("Clarity_Hostname")
        End Function

        Public Property FirstPageNo() As Integer
            Get
                ' CInt throws on DBNull, so for a settings file without this value, test
                ' IsFirstPageNoNull first.
                Return CInt(Me("FirstPageNo"))
            End Get
            Set(ByVal value As Integer)
                Me("FirstPageNo") = value
            End Set
        End Property

        Public Function IsFirstPageNoNull() As Boolean
            Return IsNull("FirstPageNo")
        End Function

        Public Property PageIncrement() As Integer
            Get
                Return CInt(Me("PageIncrement"))
            End Get
            Set(ByVal value As Integer)
                Me("PageIncrement") = value
            End Set
        End Property

        Public Function IsPageIncrementNull() As Boolean
            Return IsNull("PageIncrement")
        End Function

        Public Property Clarity_Port_No() As Integer
            Get
                ' The same DBNull rule as the other getters applies; test IsClarity_Port_NoNull
                ' first.
                Return CInt(Me("Clarity_Port_No"))
            End Get
            Set(ByVal value As Integer)
                Me("Clarity_Port_No") = value
            End Set
        End Property

        Public Function IsClarity_Port_NoNull() As Boolean
            ' Last of the eleven Is...Null helpers, one for each column.
            Return IsNull("Clarity_Port_No")
        End Function
    End Class

End Class
