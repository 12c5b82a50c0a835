''' <summary>
''' Typed data set of the shipment list (table Shippings), kept in shippings.xml in the data folder.
''' ID is the auto-increment primary key; Label_Created and CreateNow are Boolean, pickup_earliest
''' and pickup_latest are DateTime, every other column is text.
''' </summary>
<Global.System.ComponentModel.DesignerCategory("code")>
Partial Public Class DataSetShippings
    Inherits DataSet

    ''' <summary>
    ''' Holds the one Shippings table made in the constructor. The Shippings property returns it
    ''' unchanged, so all callers work on the instance that is registered in Tables.
    ''' </summary>
    Private tableShippings As ShippingsDataTable

    Public Sub New()
        ' This name becomes the DataSetName, which WriteXml writes as the root element of the
        ' saved file.
        MyBase.New("DataSetShippings")
        tableShippings = New ShippingsDataTable()
        ' Adding the table to Tables is what lets the data set's ReadXml and WriteXml carry its
        ' rows. Without this call the table would stand outside the data set and would be neither
        ' read nor written with it.
        Tables.Add(tableShippings)
    End Sub

    Public ReadOnly Property Shippings As ShippingsDataTable
        Get
            Return tableShippings
        End Get
    End Property

    Partial Public Class ShippingsDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New()
            ' WriteXml writes each row as an element with this table name, so renaming the table
            ' changes the XML that is written and read.
            TableName = "Shippings"
            Dim id As DataColumn = Columns.Add("ID", GetType(Integer))
            ' With seed 1 and the default step of 1, an empty table numbers its rows 1, 2, 3 in
            ' the order they are created.
            id.AutoIncrement = True
            id.AutoIncrementSeed = 1
            id.AllowDBNull = False
            ' The primary key lets Rows.Find look a row up by its ID. It also makes the table
            ' reject a second row with the same ID.
            PrimaryKey = New DataColumn() {id}
            ' From here on, columns are added in the same order in which AddShippingsRow fills
            ' them. Carrier is ordinal 1 and APIKey is ordinal 58, giving 59 columns including ID.
            Columns.Add("Carrier", GetType(String))
            Columns.Add("To_Company", GetType(String))
            Columns.Add("To_First_Name", GetType(String))
            Columns.Add("To_Last_Name", GetType(String))
            Columns.Add("To_Care_Of", GetType(String))
            Columns.Add("To_Street", GetType(String))
            Columns.Add("To_Street_no", GetType(String))
            Columns.Add("To_City", GetType(String))
            Columns.Add("To_ZIP_Code", GetType(String))
            Columns.Add("To_State", GetType(String))
            Columns.Add("To_Country", GetType(String))
            ' The package dimensions and weight are held as text, so the table does no numeric
            ' check. Sorting on these columns compares strings, so "10" comes before "9".
            Columns.Add("Package_Width", GetType(String))
            Columns.Add("Package_Height", GetType(String))
            Columns.Add("Package_Length", GetType(String))
            ' Weight text is stored exactly as written, so "2,5" and "2.5" are different values to
            ' the table. Any arithmetic needs a parse by the caller.
            Columns.Add("Package_Weight", GetType(String))
            Columns.Add("Reference_Number", GetType(String))
            Columns.Add("Notification_Email", GetType(String))
            Columns.Add("Tracking_Number", GetType(String))
            Columns.Add("Tracking_URL", GetType(String))
            Columns.Add("Label_Path", GetType(String))
            Columns.Add("Shipcloud_ID", GetType(String))
            ' Price is kept as text as well, so totals or comparisons need the caller to parse it
            ' first.
            Columns.Add("Price", GetType(String))
            ' Label_Created is at ordinal 23. AddShippingsRow takes it as a Boolean, so rows added
            ' that way never hold DBNull here, and an argument passed as Nothing stores False.
            Columns.Add("Label_Created", GetType(Boolean))
            ' These two creation-date columns sit beside the Boolean flag, but the table does no
            ' date parsing on them. The row properties return whatever text was stored.
            Columns.Add("Label_Created_Date", GetType(String))
            Columns.Add("Shipment_Created", GetType(String))
            Columns.Add("Shipment_Created_Date", GetType(String))
            Columns.Add("Service", GetType(String))
            Columns.Add("ShipcloudError", GetType(String))
            Columns.Add("Adress_Quality", GetType(String))
            Columns.Add("Package_Declared_Value_Amount", GetType(String))
            Columns.Add("Package_Declared_Value_Currency", GetType(String))
            Columns.Add("To_Phone", GetType(String))
            ' The additional_services columns, ordinals 33 to 41, give each row one service name
            ' and one value for each property. A single shipment row therefore holds at most one
            ' such service.
            Columns.Add("additional_services_name", GetType(String))
            Columns.Add("additional_services_properties_amount", GetType(String))
            Columns.Add("additional_services_properties_currency", GetType(String))
            Columns.Add("additional_services_properties_bank_account_holder", GetType(String))
            Columns.Add("additional_services_properties_bank_name", GetType(String))
            Columns.Add("additional_services_properties_bank_account_number", GetType(String))
            Columns.Add("additional_services_properties_bank_code", GetType(String))
            Columns.Add("additional_services_properties_email", GetType(String))
            Columns.Add("additional_services_properties_language", GetType(String))
            Columns.Add("package_type", GetType(String))
            ' The From_ columns take ordinals 43 to 52, with From_Phone at 54. They hold the same
            ' fields as the To_ group, so each shipment row carries its own copy of the sender
            ' address. No relation links it to the Adress data set.
            Columns.Add("From_Company", GetType(String))
            Columns.Add("From_First_Name", GetType(String))
            Columns.Add("From_Last_Name", GetType(String))
            Columns.Add("From_Care_Of", GetType(String))
            Columns.Add("From_Street", GetType(String))
            Columns.Add("From_Street_no", GetType(String))
            Columns.Add("From_City", GetType(String))
            Columns.Add("From_ZIP_Code", GetType(String))
            Columns.Add("From_State", GetType(String))
            Columns.Add("From_Country", GetType(String))
            Columns.Add("Description", GetType(String))
            Columns.Add("From_Phone", GetType(String))
            ' pickup_earliest (55) and pickup_latest (56) are DateTime. AddShippingsRow takes them
            ' as non-nullable DateTime, so a caller that passes Nothing stores DateTime.MinValue
            ' rather than DBNull. Nothing here requires the earliest time to come before the
            ' latest.
            Columns.Add("pickup_earliest", GetType(DateTime))
            Columns.Add("pickup_latest", GetType(DateTime))
            ' CreateNow is ordinal 57. Like Label_Created, it is always set by AddShippingsRow,
            ' and Nothing passed for it stores False.
            Columns.Add("CreateNow", GetType(Boolean))
            ' APIKey is the last column, ordinal 58, and is held as text on each row alongside the
            ' shipment data.
            Columns.Add("APIKey", GetType(String))
        End Sub

        ''' <summary>
        ''' NewRow goes through this override, so every row of the table is a ShippingsRow and the
        ''' cast in AddShippingsRow holds.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
            Return New ShippingsRow(builder)
        End Function

        ''' <summary>
        ''' Tells DataTable which class its rows are, so the row arrays it builds are typed as
        ''' ShippingsRow.
        ''' </summary>
        Protected Overrides Function GetRowType() As Type
            Return GetType(ShippingsRow)
        End Function

        ''' <summary>
        ''' Clone and Copy call CreateInstance, so a copy of this table is again a
        ''' ShippingsDataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New ShippingsDataTable()
        End Function

        ''' <summary>
        ''' Adds a row with the values in the table's column order after ID.
        ''' </summary>
        Public Function AddShippingsRow(
                ByVal Carrier As String,
                ByVal To_Company As String,
                ByVal To_First_Name As String,
                ByVal To_Last_Name As String,
                ByVal To_Care_Of As String,
                ByVal To_Street As String,
                ByVal To_Street_no As String,
                ByVal To_City As String,
                ByVal To_ZIP_Code As String,
                ByVal To_State As String,
                ByVal To_Country As String,
                ByVal Package_Width As String,
                ByVal Package_Height As String,
                ByVal Package_Length As String,
                ByVal Package_Weight As String,
                ByVal Reference_Number As String,
                ByVal Notification_Email As String,
                ByVal Tracking_Number As String,
                ByVal Tracking_URL As String,
                ByVal Label_Path As String,
                ByVal Shipcloud_ID As String,
                ByVal Price As String,
                ByVal Label_Created As Boolean,
                ByVal Label_Created_Date As String,
                ByVal Shipment_Created As String,
                ByVal Shipment_Created_Date As String,
                ByVal Service As String,
                ByVal ShipcloudError As String,
                ByVal Adress_Quality As String,
                ByVal Package_Declared_Value_Amount As String,
                ByVal Package_Declared_Value_Currency As String,
                ByVal To_Phone As String,
                ByVal additional_services_name As String,
                ByVal additional_services_properties_amount As String,
                ByVal additional_services_properties_currency As String,
                ByVal additional_services_properties_bank_account_holder As String,
                ByVal additional_services_properties_bank_name As String,
                ByVal additional_services_properties_bank_account_number As String,
                ByVal additional_services_properties_bank_code As String,
                ByVal additional_services_properties_email As String,
                ByVal additional_services_properties_language As String,
                ByVal package_type As String,
                ByVal From_Company As String,
                ByVal From_First_Name As String,
                ByVal From_Last_Name As String,
                ByVal From_Care_Of As String,
                ByVal From_Street As String,
                ByVal From_Street_no As String,
                ByVal From_City As String,
                ByVal From_ZIP_Code As String,
                ByVal From_State As String,
                ByVal From_Country As String,
                ByVal Description As String,
                ByVal From_Phone As String,
                ByVal pickup_earliest As DateTime,
                ByVal pickup_latest As DateTime,
                ByVal CreateNow As Boolean,
                ByVal APIKey As String) As ShippingsRow
            ' The row is still detached here. Its ID comes from the auto-increment counter and
            ' never from the caller.
            Dim row As ShippingsRow = CType(NewRow(), ShippingsRow)
            ' The 59 entries map one to one onto the column ordinals. Index 0 is ID, 23 is
            ' Label_Created, 55 and 56 are the pickup times, 57 is CreateNow and 58 is APIKey. If
            ' a column is added, removed or moved in the constructor without the same change here,
            ' every later value shifts into the wrong column. It can also fail when a value cannot
            ' convert to the column type, for example text landing in pickup_earliest. A String
            ' argument passed as Nothing leaves its column DBNull.
            row.ItemArray = New Object() {Nothing, Carrier, To_Company, To_First_Name, To_Last_Name, To_Care_Of, To_Street, To_Street_no, To_City, To_ZIP_Code, To_State, To_Country, Package_Width, Package_Height, Package_Length, Package_Weight, Reference_Number, Notification_Email, Tracking_Number, Tracking_URL, Label_Path, Shipcloud_ID, Price, Label_Created, Label_Created_Date, Shipment_Created, Shipment_Created_Date, Service, ShipcloudError, Adress_Quality, Package_Declared_Value_Amount, Package_Declared_Value_Currency, To_Phone, additional_services_name, additional_services_properties_amount, additional_services_properties_currency, additional_services_properties_bank_account_holder, additional_services_properties_bank_name, additional_services_properties_bank_account_number, additional_services_properties_bank_code, additional_services_properties_email, additional_services_properties_language, package_type, From_Company, From_First_Name, From_Last_Name, From_Care_Of, From_Street, From_Street_no, From_City, From_ZIP_Code, From_State, From_Country, Description, From_Phone, pickup_earliest, pickup_latest, CreateNow, APIKey}
            ' Rows.Add attaches the row and checks the primary key. Before this call the row is
            ' not part of what the data set reads or writes.
            Rows.Add(row)
            ' The returned row is the attached one, so later property sets on it change the table
            ' directly.
            Return row
        End Function
    End Class

    Partial Public Class ShippingsRow
        Inherits DataRow

        ''' <summary>
        ''' Rows are made only by the table's NewRow through NewRowFromBuilder. The Friend
        ''' constructor keeps code outside the assembly from building one itself.
        ''' </summary>
        Friend Sub New(builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public Property ID As Integer
            Get
                ' No DBNull check is needed because the ID column disallows DBNull and
                ' auto-increment always fills it.
                Return CType(Me("ID"), Integer)
            End Get
            Set
                ' Assigning an ID that another row already uses violates the primary key and
                ' raises ConstraintException.
                Me("ID") = Value
            End Set
        End Property

        Public Property Carrier As String
            Get
                ' Every getter below follows this pattern. DBNull raises StrongTypingException
                ' naming the column and table; any other value is cast to the property type. Check
                ' IsNull with the column name before reading a column that may be unset.
                If IsNull("Carrier") Then Throw New StrongTypingException("The value for column 'Carrier' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("Carrier"), String)
            End Get
            Set
                Me("Carrier") = Value
            End Set
        End Property

        Public Property To_Company As String
            Get
                ' Empty text comes back as "" and does not throw. Only DBNull throws, which is
                ' what this column holds when AddShippingsRow was given Nothing for To_Company.
                If IsNull("To_Company") Then Throw New StrongTypingException("The value for column 'To_Company' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("To_Company"), String)
            End Get
            Set
                ' The property is typed String, so DBNull.Value cannot be assigned through it.
                ' Putting a column back to DBNull has to go through the row indexer.
                Me("To_Company") = Value
            End Set
        End Property

        Public Property To_First_Name As String
            Get
                If IsNull("To_First_Name") Then Throw New StrongTypingException("The value for column 'To_First_Name' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("To_First_Name"), String)
            End Get
            Set
                Me("To_First_Name") = Value
            End Set
        End Property

        Public Property To_Last_Name As String
            Get
                If IsNull("To_Last_Name") Then Throw New StrongTypingException("The value for column 'To_Last_Name' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("To_Last_Name"), String)
            End Get
            Set
                Me("To_Last_Name") = Value
            End Set
        End Property

        Public Property To_Care_Of As String
            Get
                If IsNull("To_Care_Of") Then Throw New StrongTypingException("The value for column 'To_Care_Of' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("To_Care_Of"), String)
            End Get
            Set
                Me("To_Care_Of") = Value
            End Set
        End Property

        Public Property To_Street As String
            Get
                If IsNull("To_Street") Then Throw New StrongTypingException("The value for column 'To_Street' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("To_Street"), String)
            End Get
            Set
                Me("To_Street") = Value
            End Set
        End Property

        Public Property To_Street_no As String
            Get
                ' The house number has its own text column, separate from To_Street, so a value
                ' such as "12a" is stored unchanged.
                If IsNull("To_Street_no") Then Throw New StrongTypingException("The value for column 'To_Street_no' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("To_Street_no"), String)
            End Get
            Set
                Me("To_Street_no") = Value
            End Set
        End Property

        Public Property To_City As String
            Get
                If IsNull("To_City") Then Throw New StrongTypingException("The value for column 'To_City' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("To_City"), String)
            End Get
            Set
                Me("To_City") = Value
            End Set
        End Property

        Public Property To_ZIP_Code As String
            Get
                ' Text keeps leading zeros, so "01067" stays five characters instead of becoming
                ' 1067 as an integer column would.
                If IsNull("To_ZIP_Code") Then Throw New StrongTypingException("The value for column 'To_ZIP_Code' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("To_ZIP_Code"), String)
            End Get
            Set
                Me("To_ZIP_Code") = Value
            End Set
        End Property

        Public Property To_State As String
            Get
                If IsNull("To_State") Then Throw New StrongTypingException("The value for column 'To_State' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("To_State"), String)
            End Get
            Set
                Me("To_State") = Value
            End Set
        End Property

        Public Property To_Country As String
            Get
                ' The country is stored exactly as given; this table checks it against no list of
                ' codes.
                If IsNull("To_Country") Then Throw New StrongTypingException("The value for column 'To_Country' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("To_Country"), String)
            End Get
            Set
                Me("To_Country") = Value
            End Set
        End Property

        Public Property Package_Width As String
            Get
                ' An unset width throws here rather than reading as zero, and a set width must
                ' still be parsed by the caller before it can be used as a number.
                If IsNull("Package_Width") Then Throw New StrongTypingException("The value for column 'Package_Width' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("Package_Width"), String)
            End Get
            Set
                Me("Package_Width") = Value
            End Set
        End Property

        Public Property Package_Height As String
            Get
                If IsNull("Package_Height") Then Throw New StrongTypingException("The value for column 'Package_Height' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("Package_Height"), String)
            End Get
            Set
                Me("Package_Height") = Value
            End Set
        End Property

        Public Property Package_Length As String
            Get
                If IsNull("Package_Length") Then Throw New StrongTypingException("The value for column 'Package_Length' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("Package_Length"), String)
            End Get
            Set
                Me("Package_Length") = Value
            End Set
        End Property

        Public Property Package_Weight As String
            Get
                If IsNull("Package_Weight") Then Throw New StrongTypingException("The value for column 'Package_Weight' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("Package_Weight"), String)
            End Get
            Set
                Me("Package_Weight") = Value
            End Set
        End Property

        Public Property Reference_Number As String
            Get
                If IsNull("Reference_Number") Then Throw New StrongTypingException("The value for column 'Reference_Number' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("Reference_Number"), String)
            End Get
            Set
                Me("Reference_Number") = Value
            End Set
        End Property

        Public Property Notification_Email As String
            Get
                If IsNull("Notification_Email") Then Throw New StrongTypingException("The value for column 'Notification_Email' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("Notification_Email"), String)
            End Get
            Set
                Me("Notification_Email") = Value
            End Set
        End Property

        Public Property Tracking_Number As String
            Get
                ' Rows added with Nothing for Tracking_Number throw when this is read, so code
                ' that lists rows should test IsNull("Tracking_Number") first.
                If IsNull("Tracking_Number") Then Throw New StrongTypingException("The value for column 'Tracking_Number' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("Tracking_Number"), String)
            End Get
            Set
                Me("Tracking_Number") = Value
            End Set
        End Property

        Public Property Tracking_URL As String
            Get
                If IsNull("Tracking_URL") Then Throw New StrongTypingException("The value for column 'Tracking_URL' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("Tracking_URL"), String)
            End Get
            Set
                Me("Tracking_URL") = Value
            End Set
        End Property

        Public Property Label_Path As String
            Get
                If IsNull("Label_Path") Then Throw New StrongTypingException("The value for column 'Label_Path' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("Label_Path"), String)
            End Get
            Set
                Me("Label_Path") = Value
            End Set
        End Property

        Public Property Shipcloud_ID As String
            Get
                ' Shipcloud_ID is plain text and not part of any key or unique constraint, so
                ' nothing in the table stops two rows from holding the same value.
                If IsNull("Shipcloud_ID") Then Throw New StrongTypingException("The value for column 'Shipcloud_ID' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("Shipcloud_ID"), String)
            End Get
            Set
                Me("Shipcloud_ID") = Value
            End Set
        End Property

        Public Property Price As String
            Get
                If IsNull("Price") Then Throw New StrongTypingException("The value for column 'Price' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("Price"), String)
            End Get
            Set
                Me("Price") = Value
            End Set
        End Property

        Public Property Label_Created As Boolean
            Get
                ' A missing flag is never read as False here, because DBNull throws. Rows created
                ' by AddShippingsRow always have a value.
                If IsNull("Label_Created") Then Throw New StrongTypingException("The value for column 'Label_Created' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("Label_Created"), Boolean)
            End Get
            Set
                Me("Label_Created") = Value
            End Set
        End Property

        Public Property Label_Created_Date As String
            Get
                ' Returns the stored text in whatever format it was written; no conversion to
                ' DateTime takes place.
                If IsNull("Label_Created_Date") Then Throw New StrongTypingException("The value for column 'Label_Created_Date' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("Label_Created_Date"), String)
            End Get
            Set
                Me("Label_Created_Date") = Value
            End Set
        End Property

        Public Property Shipment_Created As String
            Get
                If IsNull("Shipment_Created") Then Throw New StrongTypingException("The value for column 'Shipment_Created' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("Shipment_Created"), String)
            End Get
            Set
                Me("Shipment_Created") = Value
            End Set
        End Property

        Public Property Shipment_Created_Date As String
            Get
                If IsNull("Shipment_Created_Date") Then Throw New StrongTypingException("The value for column 'Shipment_Created_Date' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("Shipment_Created_Date"), String)
            End Get
            Set
                Me("Shipment_Created_Date") = Value
            End Set
        End Property

        Public Property Service As String
            Get
                If IsNull("Service") Then Throw New StrongTypingException("The value for column 'Service' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("Service"), String)
            End Get
            Set
                Me("Service") = Value
            End Set
        End Property

        Public Property ShipcloudError As String
            Get
                ' An empty string and DBNull behave differently: "" returns normally while DBNull
                ' throws. Code testing for "no error text" has to handle both.
                If IsNull("ShipcloudError") Then Throw New StrongTypingException("The value for column 'ShipcloudError' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("ShipcloudError"), String)
            End Get
            Set
                Me("ShipcloudError") = Value
            End Set
        End Property

        Public Property Adress_Quality As String
            Get
                If IsNull("Adress_Quality") Then Throw New StrongTypingException("The value for column 'Adress_Quality' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("Adress_Quality"), String)
            End Get
            Set
                Me("Adress_Quality") = Value
            End Set
        End Property

        Public Property Package_Declared_Value_Amount As String
            Get
                ' Amount and currency sit in two separate text columns, ordinals 30 and 31, and
                ' are set independently of each other.
                If IsNull("Package_Declared_Value_Amount") Then Throw New StrongTypingException("The value for column 'Package_Declared_Value_Amount' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("Package_Declared_Value_Amount"), String)
            End Get
            Set
                Me("Package_Declared_Value_Amount") = Value
            End Set
        End Property

        Public Property Package_Declared_Value_Currency As String
            Get
                If IsNull("Package_Declared_Value_Currency") Then Throw New StrongTypingException("The value for column 'Package_Declared_Value_Currency' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("Package_Declared_Value_Currency"), String)
            End Get
            Set
                Me("Package_Declared_Value_Currency") = Value
            End Set
        End Property

        Public Property To_Phone As String
            Get
                ' To_Phone is at ordinal 32, away from the other To_ columns, so its argument in
                ' AddShippingsRow comes after the declared-value pair and not with the address.
                If IsNull("To_Phone") Then Throw New StrongTypingException("The value for column 'To_Phone' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("To_Phone"), String)
            End Get
            Set
                Me("To_Phone") = Value
            End Set
        End Property

        Public Property additional_services_name As String
            Get
                If IsNull("additional_services_name") Then Throw New StrongTypingException("The value for column 'additional_services_name' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("additional_services_name"), String)
            End Get
            Set
                Me("additional_services_name") = Value
            End Set
        End Property

        Public Property additional_services_properties_amount As String
            Get
                If IsNull("additional_services_properties_amount") Then Throw New StrongTypingException("The value for column 'additional_services_properties_amount' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("additional_services_properties_amount"), String)
            End Get
            Set
                Me("additional_services_properties_amount") = Value
            End Set
        End Property

        Public Property additional_services_properties_currency As String
            Get
                If IsNull("additional_services_properties_currency") Then Throw New StrongTypingException("The value for column 'additional_services_properties_currency' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("additional_services_properties_currency"), String)
            End Get
            Set
                Me("additional_services_properties_currency") = Value
            End Set
        End Property

        Public Property additional_services_properties_bank_account_holder As String
            Get
                ' If a row was added with Nothing for the additional_services_properties
                ' arguments, each of these getters throws when read.
                If IsNull("additional_services_properties_bank_account_holder") Then Throw New StrongTypingException("The value for column 'additional_services_properties_bank_account_holder' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("additional_services_properties_bank_account_holder"), String)
            End Get
            Set
                Me("additional_services_properties_bank_account_holder") = Value
            End Set
        End Property

        Public Property additional_services_properties_bank_name As String
            Get
                If IsNull("additional_services_properties_bank_name") Then Throw New StrongTypingException("The value for column 'additional_services_properties_bank_name' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("additional_services_properties_bank_name"), String)
            End Get
            Set
                Me("additional_services_properties_bank_name") = Value
            End Set
        End Property

        Public Property additional_services_properties_bank_account_number As String
            Get
                If IsNull("additional_services_properties_bank_account_number") Then Throw New StrongTypingException("The value for column 'additional_services_properties_bank_account_number' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("additional_services_properties_bank_account_number"), String)
            End Get
            Set
                Me("additional_services_properties_bank_account_number") = Value
            End Set
        End Property

        Public Property additional_services_properties_bank_code As String
            Get
                If IsNull("additional_services_properties_bank_code") Then Throw New StrongTypingException("The value for column 'additional_services_properties_bank_code' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("additional_services_properties_bank_code"), String)
            End Get
            Set
                Me("additional_services_properties_bank_code") = Value
            End Set
        End Property

        Public Property additional_services_properties_email As String
            Get
                If IsNull("additional_services_properties_email") Then Throw New StrongTypingException("The value for column 'additional_services_properties_email' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("additional_services_properties_email"), String)
            End Get
            Set
                Me("additional_services_properties_email") = Value
            End Set
        End Property

        Public Property additional_services_properties_language As String
            Get
                If IsNull("additional_services_properties_language") Then Throw New StrongTypingException("The value for column 'additional_services_properties_language' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("additional_services_properties_language"), String)
            End Get
            Set
                Me("additional_services_properties_language") = Value
            End Set
        End Property

        Public Property package_type As String
            Get
                ' package_type sits at ordinal 42, between the additional-service group and the
                ' From_ group.
                If IsNull("package_type") Then Throw New StrongTypingException("The value for column 'package_type' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("package_type"), String)
            End Get
            Set
                Me("package_type") = Value
            End Set
        End Property

        Public Property From_Company As String
            Get
                ' The From_ getters read the sender copy stored on this shipment row. Editing a
                ' row in the address book changes no value here.
                If IsNull("From_Company") Then Throw New StrongTypingException("The value for column 'From_Company' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("From_Company"), String)
            End Get
            Set
                Me("From_Company") = Value
            End Set
        End Property

        Public Property From_First_Name As String
            Get
                If IsNull("From_First_Name") Then Throw New StrongTypingException("The value for column 'From_First_Name' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("From_First_Name"), String)
            End Get
            Set
                Me("From_First_Name") = Value
            End Set
        End Property

        Public Property From_Last_Name As String
            Get
                If IsNull("From_Last_Name") Then Throw New StrongTypingException("The value for column 'From_Last_Name' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("From_Last_Name"), String)
            End Get
            Set
                Me("From_Last_Name") = Value
            End Set
        End Property

        Public Property From_Care_Of As String
            Get
                If IsNull("From_Care_Of") Then Throw New StrongTypingException("The value for column 'From_Care_Of' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("From_Care_Of"), String)
            End Get
            Set
                Me("From_Care_Of") = Value
            End Set
        End Property

        Public Property From_Street As String
            Get
                If IsNull("From_Street") Then Throw New StrongTypingException("The value for column 'From_Street' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("From_Street"), String)
            End Get
            Set
                Me("From_Street") = Value
            End Set
        End Property

        Public Property From_Street_no As String
            Get
                If IsNull("From_Street_no") Then Throw New StrongTypingException("The value for column 'From_Street_no' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("From_Street_no"), String)
            End Get
            Set
                Me("From_Street_no") = Value
            End Set
        End Property

        Public Property From_City As String
            Get
                If IsNull("From_City") Then Throw New StrongTypingException("The value for column 'From_City' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("From_City"), String)
            End Get
            Set
                Me("From_City") = Value
            End Set
        End Property

        Public Property From_ZIP_Code As String
            Get
                ' Like To_ZIP_Code, this is text, so leading zeros are kept.
                If IsNull("From_ZIP_Code") Then Throw New StrongTypingException("The value for column 'From_ZIP_Code' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("From_ZIP_Code"), String)
            End Get
            Set
                Me("From_ZIP_Code") = Value
            End Set
        End Property

        Public Property From_State As String
            Get
                If IsNull("From_State") Then Throw New StrongTypingException("The value for column 'From_State' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("From_State"), String)
            End Get
            Set
                Me("From_State") = Value
            End Set
        End Property

        Public Property From_Country As String
            Get
                If IsNull("From_Country") Then Throw New StrongTypingException("The value for column 'From_Country' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("From_Country"), String)
            End Get
            Set
                Me("From_Country") = Value
            End Set
        End Property

        Public Property Description As String
            Get
                ' Description is at ordinal 53, between From_Country and From_Phone, which is the
                ' order AddShippingsRow expects.
                If IsNull("Description") Then Throw New StrongTypingException("The value for column 'Description' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("Description"), String)
            End Get
            Set
                Me("Description") = Value
            End Set
        End Property

        Public Property From_Phone As String
            Get
                If IsNull("From_Phone") Then Throw New StrongTypingException("The value for column 'From_Phone' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("From_Phone"), String)
            End Get
            Set
                Me("From_Phone") = Value
            End Set
        End Property

        Public Property pickup_earliest As DateTime
            Get
                If IsNull("pickup_earliest") Then Throw New StrongTypingException("The value for column 'pickup_earliest' in table 'Shippings' is DBNull.", Nothing)
                ' A row added with Nothing for this argument reads back DateTime.MinValue here and
                ' does not throw.
                Return CType(Me("pickup_earliest"), DateTime)
            End Get
            Set
                ' The setter stores any DateTime. No check against pickup_latest is made, so an
                ' earliest time after the latest one is accepted.
                Me("pickup_earliest") = Value
            End Set
        End Property

        Public Property pickup_latest As DateTime
            Get
                If IsNull("pickup_latest") Then Throw New StrongTypingException("The value for column 'pickup_latest' in table 'Shippings' is DBNull.", Nothing)
                Return CType(Me("pickup_latest"), DateTime)
            End Get
            Set
                ' Like pickup_earliest, this accepts any DateTime without comparing it to the
                ' other pickup time.
                Me("pickup_latest") = Value
            End Set
        End Property


        Public Property APIKey As String
            Get
                If IsNull("APIKey") Then Throw New StrongTypingException("The value for column 'APIKey' in table 'Shippings' is DBNull.", Nothing)
                ' Returns the key text held on this row. A row added with Nothing for APIKey
                ' throws here instead.
                Return CType(Me("APIKey"), String)
            End Get
            Set
                Me("APIKey") = Value
            End Set
        End Property
    End Class
End Class
