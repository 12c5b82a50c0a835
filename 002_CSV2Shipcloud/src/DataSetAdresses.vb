''' <summary>
''' Typed data set of the sender address book (table Adress), kept in the data folder's address XML.
''' </summary>
<Global.System.ComponentModel.DesignerCategory("code")>
Partial Public Class DataSetAdresses
    Inherits DataSet

    ''' <summary>
    ''' Holds the one Adress table made in the constructor. The Adress property hands out this same
    ''' instance, so rows added through it are the data set's own rows.
    ''' </summary>
    Private tableAdress As AdressDataTable

    Public Sub New()
        ' The name passed here becomes the DataSetName, which DataSet.WriteXml uses as the root
        ' element of the saved XML.
        MyBase.New("DataSetAdresses")
        tableAdress = New AdressDataTable()
        ' Registering the table in Tables is what brings it into the data set's ReadXml, WriteXml,
        ' Clear and AcceptChanges. A table that was built but not added would be left out of all
        ' of them.
        Tables.Add(tableAdress)
    End Sub

    Public ReadOnly Property Adress As AdressDataTable
        Get
            Return tableAdress
        End Get
    End Property

    Partial Public Class AdressDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New()
            TableName = "Adress"
            ' The order of the Columns.Add calls fixes the ordinals that AddAdressRow relies on.
            ' ID is ordinal 0, IsSender 1, Company 2 and so on up to Phone at 12, which makes 13
            ' columns in all.
            Dim id As DataColumn = Columns.Add("ID", GetType(Integer))
            ' AutoIncrement has a seed of 1 and the default step of 1, so the first row added to
            ' an empty table gets ID 1 and the next gets 2. With AllowDBNull False and the primary
            ' key below, every row has a distinct ID that is never DBNull.
            id.AutoIncrement = True
            id.AutoIncrementSeed = 1
            id.AllowDBNull = False
            PrimaryKey = New DataColumn() {id}
            ' IsSender is the only Boolean column. Every other column after ID holds text.
            Columns.Add("IsSender", GetType(Boolean))
            Columns.Add("Company", GetType(String))
            Columns.Add("FirstName", GetType(String))
            Columns.Add("LastName", GetType(String))
            Columns.Add("CareOf", GetType(String))
            Columns.Add("Street", GetType(String))
            Columns.Add("StreetNo", GetType(String))
            Columns.Add("City", GetType(String))
            Columns.Add("ZIP", GetType(String))
            Columns.Add("State", GetType(String))
            Columns.Add("Country", GetType(String))
            Columns.Add("Phone", GetType(String))
        End Sub

        ''' <summary>
        ''' NewRow calls this to build each row, so every row of this table is an AdressRow. The
        ''' cast in AddAdressRow depends on this override.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
            Return New AdressRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(AdressRow)
        End Function

        ''' <summary>
        ''' DataTable.Clone and Copy call CreateInstance, so a copy of this table is again an
        ''' AdressDataTable with typed rows.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New AdressDataTable()
        End Function

        Public Function AddAdressRow(ByVal IsSender As Boolean, ByVal Company As String, ByVal FirstName As String, ByVal LastName As String, ByVal CareOf As String, ByVal Street As String, ByVal StreetNo As String, ByVal City As String, ByVal ZIP As String, ByVal State As String, ByVal Country As String, ByVal Phone As String) As AdressRow
            Dim row As AdressRow = CType(NewRow(), AdressRow)
            ' Nothing at index 0 leaves the ID to the auto-increment counter. A String argument
            ' passed as Nothing leaves its column DBNull, and reading that column later through
            ' the matching AdressRow property throws StrongTypingException. For example, the first
            ' call AddAdressRow(True, ...) on an empty table yields a row with ID 1 and IsSender
            ' True.
            row.ItemArray = New Object() {Nothing, IsSender, Company, FirstName, LastName, CareOf, Street, StreetNo, City, ZIP, State, Country, Phone}
            ' Until Rows.Add runs, the row is detached and is not among the rows that the data set
            ' reads, writes or searches.
            Rows.Add(row)
            Return row
        End Function
    End Class

    Partial Public Class AdressRow
        Inherits DataRow

        ''' <summary>
        ''' Rows come only from the table's NewRow, which passes its DataRowBuilder through
        ''' NewRowFromBuilder. Because the constructor is Friend, code outside the assembly cannot
        ''' build a row directly.
        ''' </summary>
        Friend Sub New(builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        ''' <summary>
        ''' This getter has no DBNull check because the column disallows DBNull and auto-increment
        ''' fills it.
        ''' </summary>
        Public Property ID As Integer
            Get
                Return CType(Me("ID"), Integer)
            End Get
            Set
                ' Setting an ID that another row in the table already holds breaks the primary key
                ' and raises ConstraintException.
                Me("ID") = Value
            End Set
        End Property

        Public Property IsSender As Boolean
            Get
                ' A column that was never set reads back as DBNull, and this getter then throws
                ' instead of returning False. Call IsNull("IsSender") first when the value may be
                ' unset.
                If IsNull("IsSender") Then Throw New StrongTypingException("The value for column 'IsSender' in table 'Adress' is DBNull.", Nothing)
                Return CType(Me("IsSender"), Boolean)
            End Get
            Set
                Me("IsSender") = Value
            End Set
        End Property

        Public Property Company As String
            Get
                ' An empty string is a value, not DBNull, so it is returned unchanged. Only a
                ' column that was left unset, or set to DBNull, throws. Every text property of
                ' this row works the same way.
                If IsNull("Company") Then Throw New StrongTypingException("The value for column 'Company' in table 'Adress' is DBNull.", Nothing)
                Return CType(Me("Company"), String)
            End Get
            Set
                Me("Company") = Value
            End Set
        End Property

        Public Property FirstName As String
            Get
                If IsNull("FirstName") Then Throw New StrongTypingException("The value for column 'FirstName' in table 'Adress' is DBNull.", Nothing)
                Return CType(Me("FirstName"), String)
            End Get
            Set
                Me("FirstName") = Value
            End Set
        End Property

        Public Property LastName As String
            Get
                If IsNull("LastName") Then Throw New StrongTypingException("The value for column 'LastName' in table 'Adress' is DBNull.", Nothing)
                Return CType(Me("LastName"), String)
            End Get
            Set
                Me("LastName") = Value
            End Set
        End Property

        Public Property CareOf As String
            Get
                If IsNull("CareOf") Then Throw New StrongTypingException("The value for column 'CareOf' in table 'Adress' is DBNull.", Nothing)
                Return CType(Me("CareOf"), String)
            End Get
            Set
                Me("CareOf") = Value
            End Set
        End Property

        Public Property Street As String
            Get
                If IsNull("Street") Then Throw New StrongTypingException("The value for column 'Street' in table 'Adress' is DBNull.", Nothing)
                Return CType(Me("Street"), String)
            End Get
            Set
                Me("Street") = Value
            End Set
        End Property

        Public Property StreetNo As String
            Get
                If IsNull("StreetNo") Then Throw New StrongTypingException("The value for column 'StreetNo' in table 'Adress' is DBNull.", Nothing)
                Return CType(Me("StreetNo"), String)
            End Get
            Set
                Me("StreetNo") = Value
            End Set
        End Property

        Public Property City As String
            Get
                If IsNull("City") Then Throw New StrongTypingException("The value for column 'City' in table 'Adress' is DBNull.", Nothing)
                Return CType(Me("City"), String)
            End Get
            Set
                Me("City") = Value
            End Set
        End Property

        Public Property ZIP As String
            Get
                If IsNull("ZIP") Then Throw New StrongTypingException("The value for column 'ZIP' in table 'Adress' is DBNull.", Nothing)
                Return CType(Me("ZIP"), String)
            End Get
            Set
                Me("ZIP") = Value
            End Set
        End Property

        Public Property State As String
            Get
                If IsNull("State") Then Throw New StrongTypingException("The value for column 'State' in table 'Adress' is DBNull.", Nothing)
                Return CType(Me("State"), String)
            End Get
            Set
                Me("State") = Value
            End Set
        End Property

        Public Property Country As String
            Get
                If IsNull("Country") Then Throw New StrongTypingException("The value for column 'Country' in table 'Adress' is DBNull.", Nothing)
                Return CType(Me("Country"), String)
            End Get
            Set
                Me("Country") = Value
            End Set
        End Property

        Public Property Phone As String
            Get
                If IsNull("Phone") Then Throw New StrongTypingException("The value for column 'Phone' in table 'Adress' is DBNull.", Nothing)
                Return CType(Me("Phone"), String)
            End Get
            Set
                Me("Phone") = Value
            End Set
        End Property
    End Class
End Class
