' Stand-in for the CSV reader library Kent.Boogaart.KBCsv, which no package registry here serves.
' Only the members the program calls; the parsing itself is handed on to
' Microsoft.VisualBasic.FileIO.TextFieldParser.
Imports Microsoft.VisualBasic.FileIO

Namespace Kent.Boogaart.KBCsv

    ''' <summary>
    ''' Reads a header record and then data records from a stream. The value separator may be set
    ''' until the first record is read.
    ''' </summary>
    Public Class CsvReader
        Private ReadOnly _stream As IO.Stream
        Private ReadOnly _encoding As Text.Encoding
        Private _parser As TextFieldParser

        Public Property ValueSeparator As Char = ","c
        Public Property HeaderRecord As HeaderRecord

        Public Sub New(stream As IO.Stream, encoding As Text.Encoding)
            _stream = stream
            _encoding = encoding
        End Sub

        Private ReadOnly Property Parser As TextFieldParser
            Get
                If _parser Is Nothing Then
                    _parser = New TextFieldParser(_stream, _encoding, True, True)
                    _parser.TextFieldType = FieldType.Delimited
                    _parser.SetDelimiters(ValueSeparator.ToString)
                    _parser.HasFieldsEnclosedInQuotes = True
                    _parser.TrimWhiteSpace = False
                End If
                Return _parser
            End Get
        End Property

        Public ReadOnly Property HasMoreRecords As Boolean
            Get
                Return Not Parser.EndOfData
            End Get
        End Property

        Public Function ReadHeaderRecord() As HeaderRecord
            If Not HasMoreRecords Then Throw New InvalidOperationException("No header record: the data is empty.")
            HeaderRecord = New HeaderRecord(Parser.ReadFields(), ValueSeparator)
            Return HeaderRecord
        End Function

        Public Function ReadDataRecord() As DataRecord
            If Not HasMoreRecords Then Return Nothing
            Return New DataRecord(HeaderRecord, Parser.ReadFields(), ValueSeparator)
        End Function
    End Class

    ''' <summary>
    ''' The values of one line, in order.
    ''' </summary>
    Public Class RecordBase
        Protected ReadOnly Values As String()
        Private ReadOnly _separator As Char

        Public Sub New(values As String(), separator As Char)
            Me.Values = values
            _separator = separator
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Values.Length
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return String.Join(_separator, Values)
        End Function
    End Class

    Public Class HeaderRecord
        Inherits RecordBase

        Public Sub New(values As String(), separator As Char)
            MyBase.New(values, separator)
        End Sub

        ''' <summary>
        ''' Position of a column name, or -1.
        ''' </summary>
        Public Function IndexOf(name As String) As Integer
            Return Array.IndexOf(Values, name)
        End Function
    End Class

    Public Class DataRecord
        Inherits RecordBase
        Private ReadOnly _header As HeaderRecord

        Public Sub New(header As HeaderRecord, values As String(), separator As Char)
            MyBase.New(values, separator)
            _header = header
        End Sub

        ''' <summary>
        ''' The value in the named column. A name the header lacks, or a line too short to reach
        ''' that column, throws.
        ''' </summary>
        Default Public ReadOnly Property Item(name As String) As String
            Get
                Dim index As Integer = If(_header Is Nothing, -1, _header.IndexOf(name))
                If index < 0 Then Throw New ArgumentException("No column named '" & name & "' in the header record.")
                If index >= Values.Length Then Throw New ArgumentException("The record has no value for column '" & name & "'.")
                Return Values(index)
            End Get
        End Property
    End Class

End Namespace
