Imports System.Globalization

''' <summary>
''' DataSet and XML file helpers. Each returns False with the message in _err rather than throwing.
''' </summary>
Module modData

    ''' <summary>
    ''' The culture that stored values are parsed and shown with, whatever the user's own.
    ''' </summary>
    Friend culture As CultureInfo = CultureInfo.InvariantCulture

    Friend Function AddDataColumn(ByVal _table As DataTable, ByVal _name As String, ByVal _allowNull As Boolean, ByVal _unique As Boolean, ByVal _default As Object, Optional ByRef _err As String = "") As Boolean
        Try
            Dim _column As New DataColumn(_name, _default.GetType)
            _column.AllowDBNull = _allowNull
            _column.Unique = _unique
            _column.DefaultValue = _default
            _table.Columns.Add(_column)
            Return True
        Catch ex As Exception
            _err = "AddDataColumn:" & vbNewLine & vbNewLine & ex.ToString
            Return False
        End Try
    End Function

    Private Function FindDataRow(ByVal _table As DataTable, ByVal _keyColumn As String, ByVal _key As String) As DataRow
        For Each _row As DataRow In _table.Rows
            If _row(_keyColumn).ToString = _key Then Return _row
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Reads the value of the row whose key column holds _key. With no such row, a given default
    ''' is added as that row and returned; without a default it is an error.
    ''' </summary>
    Friend Function GetDataSetValue(ByVal _ds As DataSet, ByVal _table As String, ByVal _keyColumn As String, ByVal _key As String, ByVal _valueColumn As String, ByRef _value As String, ByVal _default As String, Optional ByRef _err As String = "") As Boolean
        Try
            Dim _row As DataRow = FindDataRow(_ds.Tables(_table), _keyColumn, _key)
            If Not IsNothing(_row) Then
                _value = _row(_valueColumn).ToString
            ElseIf IsNothing(_default) Then
                Throw New ApplicationException("'" & _key & "' not found in " & _table)
            ElseIf SetDataSetValue(_ds, _table, _keyColumn, _key, _valueColumn, _default, _err) Then
                _value = _default
            Else
                Return False
            End If
            Return True
        Catch ex As Exception
            _err = "GetDataSetValue:" & vbNewLine & vbNewLine & ex.ToString
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes _value to the row whose key column holds _key, adding that row when it is missing.
    ''' </summary>
    Friend Function SetDataSetValue(ByVal _ds As DataSet, ByVal _table As String, ByVal _keyColumn As String, ByVal _key As String, ByVal _valueColumn As String, ByVal _value As String, Optional ByRef _err As String = "") As Boolean
        Try
            Dim _row As DataRow = FindDataRow(_ds.Tables(_table), _keyColumn, _key)
            If IsNothing(_row) Then
                _row = _ds.Tables(_table).NewRow
                _row(_keyColumn) = _key
                _ds.Tables(_table).Rows.Add(_row)
            End If
            _row(_valueColumn) = _value
            Return True
        Catch ex As Exception
            _err = "SetDataSetValue:" & vbNewLine & vbNewLine & ex.ToString
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads _file into a new DataSet and gives back the names of the tables it holds.
    ''' </summary>
    Friend Function LoadXMLdata(ByVal _file As String, ByRef _ds As DataSet, ByRef _tables As String(), Optional ByRef _err As String = "") As Boolean
        Try
            _ds = New DataSet
            _ds.ReadXml(_file)
            _tables = (From _table As DataTable In _ds.Tables Select _table.TableName).ToArray
            Return True
        Catch ex As Exception
            _err = "LoadXMLdata:" & vbNewLine & vbNewLine & ex.ToString
            Return False
        End Try
    End Function

    Friend Function SaveXMLdata(ByVal _file As String, ByVal _ds As DataSet, Optional ByRef _err As String = "") As Boolean
        Try
            _ds.WriteXml(_file, XmlWriteMode.WriteSchema)
            Return True
        Catch ex As Exception
            _err = "SaveXMLdata:" & vbNewLine & vbNewLine & ex.ToString
            Return False
        End Try
    End Function

    Friend Function IsTrue(ByVal _text As String) As Boolean
        Return String.Equals(Trim(_text), True.ToString, StringComparison.OrdinalIgnoreCase)
    End Function

End Module
