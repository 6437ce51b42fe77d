''' <summary>
'''     The template settings that TemplateData reads from the Excel Template settings
'''     workbook: the "Template" table from its Template Order sheet and the "Field Details"
'''     table from its Field Details sheet.
''' </summary>
Public Class Template
    Inherits DataSet

    ''' <summary>
    ''' Names the DataSet "Template", which is also its root element name in any XML it reads or
    ''' writes. It adds the tables in a fixed order, so "Template" is Tables(0) and "Field Details"
    ''' is Tables(1). The class has no typed property for either table, so code reaches them through
    ''' Tables by name or index and casts them.
    ''' </summary>
    Public Sub New()
        MyBase.New("Template")
        ' DataSet table names must be unique, so a second table with either name cannot be added
        ' to the same instance.
        Tables.Add(New TemplateDataTable)
        Tables.Add(New Field_DetailsDataTable)
    End Sub

    ''' <summary>
    ''' One row per template rule. Its rows are typed by the two overrides at the end of the class,
    ''' and NewTemplateRow relies on them.
    ''' </summary>
    Public Class TemplateDataTable
        Inherits DataTable

        ''' <summary>
        ''' Each column has a fixed type. A value stored into it, from a setter or while loading, is
        ''' converted to that type, and an exception is raised when it cannot be. No column sets a
        ''' default, so a cell left unset holds DBNull.
        ''' </summary>
        Public Sub New()
            MyBase.New("Template")
            Columns.Add("ID", GetType(Integer))
            Columns.Add("TypeID", GetType(Integer))
            ' Each value column after TypeID has a Boolean Use column just before it (UseOrderID
            ' with OrderID, UseAFD with AFD, and so on). Each of these value columns has the name
            ' and type of a field of ECI_Def.
            Columns.Add("UseOrderID", GetType(Boolean))
            Columns.Add("OrderID", GetType(Integer))
            Columns.Add("UseAFD", GetType(Boolean))
            Columns.Add("AFD", GetType(Integer))
            Columns.Add("UseCreditStyleID", GetType(Boolean))
            Columns.Add("CreditStyleID", GetType(Integer))
            Columns.Add("UsePubAnno", GetType(Boolean))
            Columns.Add("PubAnno", GetType(Boolean))
            Columns.Add("UseNextTimeCaption", GetType(Boolean))
            Columns.Add("NextTimeCaption", GetType(Boolean))
            ' Pages comes first, then four PageX and four DurX columns, one per slot of the Pages
            ' class, whose Page and Dur arrays have indexes 0 to 3. Durations are kept as text, as
            ' Pages.Dur is String.
            Columns.Add("Pages", GetType(Integer))
            Columns.Add("PageX", GetType(Integer))
            ' The names of the last three page and duration columns contain a space, which a
            ' property name cannot. TemplateRow therefore maps them to _PageX_1 to _PageX_3 and
            ' _DurX_1 to _DurX_3.
            Columns.Add("PageX 1", GetType(Integer))
            Columns.Add("PageX 2", GetType(Integer))
            Columns.Add("PageX 3", GetType(Integer))
            Columns.Add("DurX", GetType(String))
            Columns.Add("DurX 1", GetType(String))
            Columns.Add("DurX 2", GetType(String))
            Columns.Add("DurX 3", GetType(String))
        End Sub

        ''' <summary>
        ''' NewRow builds the row through NewRowFromBuilder below, which is why the DirectCast
        ''' holds. The row is detached: it has the table's columns but is not in Rows until
        ''' AddTemplateRow is called.
        ''' </summary>
        Public Function NewTemplateRow() As TemplateRow
            Return DirectCast(NewRow(), TemplateRow)
        End Function

        ''' <summary>
        ''' Rows.Add raises an exception if the row already belongs to this or another table.
        ''' Columns not set before adding stay DBNull, and the matching TemplateRow getters then
        ''' throw.
        ''' </summary>
        Public Sub AddTemplateRow(ByVal row As TemplateRow)
            Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Tells the DataTable which row class it holds, the type it uses when it makes arrays of
        ''' its rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Type
            Return GetType(TemplateRow)
        End Function

        ''' <summary>
        ''' Every row this table creates, through NewRow or while rows are loaded into it, is built
        ''' here, so each row in Rows can be cast to TemplateRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New TemplateRow(builder)
        End Function
    End Class

    Public Class TemplateRow
        Inherits DataRow

        ''' <summary>
        ''' Friend and taking a DataRowBuilder, so rows come from the table and not from New outside
        ''' the assembly.
        ''' </summary>
        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public Property ID() As Integer
            Get
                ' CInt raises InvalidCastException on DBNull, and this class has no IsNull
                ' helpers. Where a cell may be empty, a caller tests row.IsNull("ID") before
                ' reading. The same holds for every getter below.
                Return CInt(Me("ID"))
            End Get
            Set(ByVal value As Integer)
                Me("ID") = value
            End Set
        End Property

        Public Property TypeID() As Integer
            Get
                Return CInt(Me("TypeID"))
            End Get
            Set(ByVal value As Integer)
                Me("TypeID") = value
            End Set
        End Property

        Public Property UseOrderID() As Boolean
            Get
                ' CBool of DBNull also throws, so an empty Use cell raises an error on reading
                ' rather than reading as False.
                Return CBool(Me("UseOrderID"))
            End Get
            Set(ByVal value As Boolean)
                Me("UseOrderID") = value
            End Set
        End Property

        Public Property OrderID() As Integer
            Get
                Return CInt(Me("OrderID"))
            End Get
            Set(ByVal value As Integer)
                Me("OrderID") = value
            End Set
        End Property

        Public Property UseAFD() As Boolean
            Get
                Return CBool(Me("UseAFD"))
            End Get
            Set(ByVal value As Boolean)
                Me("UseAFD") = value
            End Set
        End Property

        Public Property AFD() As Integer
            Get
                Return CInt(Me("AFD"))
            End Get
            Set(ByVal value As Integer)
                Me("AFD") = value
            End Set
        End Property

        Public Property UseCreditStyleID() As Boolean
            Get
                Return CBool(Me("UseCreditStyleID"))
            End Get
            Set(ByVal value As Boolean)
                Me("UseCreditStyleID") = value
            End Set
        End Property

        Public Property CreditStyleID() As Integer
            Get
                Return CInt(Me("CreditStyleID"))
            End Get
            Set(ByVal value As Integer)
                Me("CreditStyleID") = value
            End Set
        End Property

        Public Property UsePubAnno() As Boolean
            Get
                Return CBool(Me("UsePubAnno"))
            End Get
            Set(ByVal value As Boolean)
                Me("UsePubAnno") = value
            End Set
        End Property

        Public Property PubAnno() As Boolean
            Get
                Return CBool(Me("PubAnno"))
            End Get
            Set(ByVal value As Boolean)
                Me("PubAnno") = value
            End Set
        End Property

        Public Property UseNextTimeCaption() As Boolean
            Get
                Return CBool(Me("UseNextTimeCaption"))
            End Get
            Set(ByVal value As Boolean)
                Me("UseNextTimeCaption") = value
            End Set
        End Property

        Public Property NextTimeCaption() As Boolean
            Get
                Return CBool(Me("NextTimeCaption"))
            End Get
            Set(ByVal value As Boolean)
                Me("NextTimeCaption") = value
            End Set
        End Property

        Public Property Pages() As Integer
            Get
                ' The number of pages for the rule; the page numbers themselves are in PageX to
                ' PageX 3.
                Return CInt(Me("Pages"))
            End Get
            Set(ByVal value As Integer)
                Me("Pages") = value
            End Set
        End Property

        Public Property PageX() As Integer
            Get
                ' First of the four page columns; the next three are read through _PageX_1 to
                ' _PageX_3.
                Return CInt(Me("PageX"))
            End Get
            Set(ByVal value As Integer)
                Me("PageX") = value
            End Set
        End Property

        Public Property _PageX_1() As Integer
            Get
                ' Reads the column "PageX 1". The indexer takes the column name as a string, so
                ' the space stays in it there.
                Return CInt(Me("PageX 1"))
            End Get
            Set(ByVal value As Integer)
                Me("PageX 1") = value
            End Set
        End Property

        Public Property _PageX_2() As Integer
            Get
                Return CInt(Me("PageX 2"))
            End Get
            Set(ByVal value As Integer)
                Me("PageX 2") = value
            End Set
        End Property

        Public Property _PageX_3() As Integer
            Get
                Return CInt(Me("PageX 3"))
            End Get
            Set(ByVal value As Integer)
                Me("PageX 3") = value
            End Set
        End Property

        Public Property DurX() As String
            Get
                ' CStr of DBNull throws as well, so an empty duration cell must be tested with
                ' IsNull before this is read.
                Return CStr(Me("DurX"))
            End Get
            Set(ByVal value As String)
                Me("DurX") = value
            End Set
        End Property

        Public Property _DurX_1() As String
            Get
                ' Maps the column "DurX 1"; like the other duration columns it holds text.
                Return CStr(Me("DurX 1"))
            End Get
            Set(ByVal value As String)
                Me("DurX 1") = value
            End Set
        End Property

        Public Property _DurX_2() As String
            Get
                Return CStr(Me("DurX 2"))
            End Get
            Set(ByVal value As String)
                Me("DurX 2") = value
            End Set
        End Property

        Public Property _DurX_3() As String
            Get
                Return CStr(Me("DurX 3"))
            End Get
            Set(ByVal value As String)
                Me("DurX 3") = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Named "Field Details" with a space, so it is reached as Tables("Field Details") or by index.
    ''' Its thirteen text columns, Field01 to Field13, line up by number with elements 1 to 13 of
    ''' ECI_Fields.Field.
    ''' </summary>
    Public Class Field_DetailsDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("Field Details")
            Columns.Add("ID", GetType(Integer))
            Columns.Add("Template", GetType(Integer))
            Columns.Add("Description", GetType(String))
            Columns.Add("Field01", GetType(String))
            Columns.Add("Field02", GetType(String))
            Columns.Add("Field03", GetType(String))
            Columns.Add("Field04", GetType(String))
            Columns.Add("Field05", GetType(String))
            Columns.Add("Field06", GetType(String))
            Columns.Add("Field07", GetType(String))
            Columns.Add("Field08", GetType(String))
            Columns.Add("Field09", GetType(String))
            Columns.Add("Field10", GetType(String))
            Columns.Add("Field11", GetType(String))
            Columns.Add("Field12", GetType(String))
            Columns.Add("Field13", GetType(String))
        End Sub

        ''' <summary>
        ''' Follows the same detached-row rule as NewTemplateRow. The cast holds because of
        ''' NewRowFromBuilder below, and the row joins Rows only through AddField_DetailsRow.
        ''' </summary>
        Public Function NewField_DetailsRow() As Field_DetailsRow
            Return DirectCast(NewRow(), Field_DetailsRow)
        End Function

        Public Sub AddField_DetailsRow(ByVal row As Field_DetailsRow)
            Rows.Add(row)
        End Sub

        Protected Overrides Function GetRowType() As Type
            Return GetType(Field_DetailsRow)
        End Function

        ''' <summary>
        ''' Builds every row of this table, so each row in Rows can be cast to Field_DetailsRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New Field_DetailsRow(builder)
        End Function
    End Class

    Public Class Field_DetailsRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public Property ID() As Integer
            Get
                Return CInt(Me("ID"))
            End Get
            Set(ByVal value As Integer)
                Me("ID") = value
            End Set
        End Property

        Public Property Template() As Integer
            Get
                ' The Integer Template column; CInt throws if the cell is DBNull.
                Return CInt(Me("Template"))
            End Get
            Set(ByVal value As Integer)
                Me("Template") = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return CStr(Me("Description"))
            End Get
            Set(ByVal value As String)
                Me("Description") = value
            End Set
        End Property

        Public Property Field01() As String
            Get
                ' Text of field 1. CStr throws on DBNull, so an empty field cell must be tested
                ' with IsNull("Field01") first.
                Return CStr(Me("Field01"))
            End Get
            Set(ByVal value As String)
                Me("Field01") = value
            End Set
        End Property

        Public Property Field02() As String
            Get
                Return CStr(Me("Field02"))
            End Get
            Set(ByVal value As String)
                Me("Field02") = value
            End Set
        End Property

        Public Property Field03() As String
            Get
                Return CStr(Me("Field03"))
            End Get
            Set(ByVal value As String)
                Me("Field03") = value
            End Set
        End Property

        Public Property Field04() As String
            Get
                Return CStr(Me("Field04"))
            End Get
            Set(ByVal value As String)
                Me("Field04") = value
            End Set
        End Property

        Public Property Field05() As String
            Get
                Return CStr(Me("Field05"))
            End Get
            Set(ByVal value As String)
                Me("Field05") = value
            End Set
        End Property

        Public Property Field06() As String
            Get
                Return CStr(Me("Field06"))
            End Get
            Set(ByVal value As String)
                Me("Field06") = value
            End Set
        End Property

        Public Property Field07() As String
            Get
                Return CStr(Me("Field07"))
            End Get
            Set(ByVal value As String)
                Me("Field07") = value
            End Set
        End Property

        Public Property Field08() As String
            Get
                Return CStr(Me("Field08"))
            End Get
            Set(ByVal value As String)
                Me("Field08") = value
            End Set
        End Property

        Public Property Field09() As String
            Get
                Return CStr(Me("Field09"))
            End Get
            Set(ByVal value As String)
                Me("Field09") = value
            End Set
        End Property

        Public Property Field10() As String
            Get
                Return CStr(Me("Field10"))
            End Get
            Set(ByVal value As String)
                Me("Field10") = value
            End Set
        End Property

        Public Property Field11() As String
            Get
                Return CStr(Me("Field11"))
            End Get
            Set(ByVal value As String)
                Me("Field11") = value
            End Set
        End Property

        Public Property Field12() As String
            Get
                Return CStr(Me("Field12"))
            End Get
            Set(ByVal value As String)
                Me("Field12") = value
            End Set
        End Property

        Public Property Field13() As String
            Get
                ' Last of the thirteen field columns, matching the highest index of
                ' ECI_Fields.Field.
                Return CStr(Me("Field13"))
            End Get
            Set(ByVal value As String)
                Me("Field13") = value
            End Set
        End Property
    End Class

End Class
