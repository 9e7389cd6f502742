' Keeps a drawing's attribute-to-database links in a dialog. The link file's name is derived from
' the drawing's file name, the file is read into m_dataConnection, and its connections and their
' field mappings are shown in two list views. Users can add, edit or delete connections and field
' mappings, and the SQL filter is rebuilt after each field change. The file is written back on
' request, and a data test can run a query for the selected connection. Most methods act on the
' connection selected in lstDataConnection, so a selection must exist before they run. Boolean
' results use True for a failure and False for success. m_dbXmlFile has to be set by
' GetDbXmlFileName before FillData or SaveDataConnection can use it.
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Data

Public Class CfrmAttributeDatabase
    ''' <summary>
    ''' The dialog this class drives. The constructor gives it a reference back to this object, so
    ''' the form's handlers can call the methods below.
    ''' </summary>
    Private mfrmAttributeDatabase As frmAttributeDatabase
    ''' <summary>
    ''' The data-test dialog. StartDataTest creates a new one for each test, and ExecuteDataTest
    ''' writes its results into it.
    ''' </summary>
    Private mfrmDataTest As frmDataTest
    ''' <summary>
    ''' Message resources. ShowMsgBox or ShowQuestionMsgBox creates them on first use, and both then
    ''' share them.
    ''' </summary>
    Private m_resMan As Resource
    ''' <summary>
    ''' Holds ConfigData, which maps connection ids to connection items and their Fields. Every list
    ''' in the dialog is built from it, and every edit changes it.
    ''' </summary>
    Private m_dataConnection As DataConnection

    ''' <summary>
    ''' The position in this list is the numeric data-source id. GetDataSourcebyId turns id 0 into
    ''' "MS SQL Server", id 1 into "MS Access" and id 2 into "Unknown", so the order of the Add
    ''' calls matters.
    ''' </summary>
    Private m_dataSources As List(Of String) = New List(Of String)
    ''' <summary>
    ''' Only the keys are used. They become the sorted attribute names offered when a field mapping
    ''' is edited.
    ''' </summary>
    Private m_attribList As Dictionary(Of String, String)
    ''' <summary>
    ''' Maps database column names to their types for the selected connection. GetDataFields refills
    ''' it on each field edit, and it is Nothing if that read fails.
    ''' </summary>
    Private m_dataFields As Dictionary(Of String, String)
    ''' <summary>
    ''' Path of the link file. It is set by GetDbXmlFileName and used for both reading and writing.
    ''' </summary>
    Private m_dbXmlFile As String

    ''' <summary>
    ''' Data-test rows for mappings whose FieldType is not 0. Their value column is typed in by the
    ''' user and sent to the query.
    ''' </summary>
    Private m_dtIn As DataTable
    ''' <summary>
    ''' Data-test rows for mappings whose FieldType is 0. Their value column is filled from the
    ''' query result.
    ''' </summary>
    Private m_dtOut As DataTable


    Public Sub New()
        On Error GoTo ErrorHandler
        ' The dialog is created here but only shown by OpenForm. That lets OpenDataTest use its
        ' lists without ever displaying it.
        mfrmAttributeDatabase = New frmAttributeDatabase
        mfrmAttributeDatabase.m_cfrmAttributeDatabase = Me
        m_dataSources.Add("MS SQL Server")
        m_dataSources.Add("MS Access")
        m_dataSources.Add("Unknown")
        ' The connection is created once per instance. All later reads, edits and writes go
        ' through this one object.
        m_dataConnection = New DataConnection(m_dataApp.GetConnectionUserPath(), Config.Language)
        Exit Sub

ErrorHandler:
        ' Any failure while building the object is only shown to the user. Fields set after the
        ' failing step stay unset.
        MsgBox(ErrorToString)
    End Sub

    Public Function OpenForm(ByVal dwgFileName As String, ByVal attribList As Dictionary(Of String, String)) As Boolean
        OpenForm = False

        Try
            ' The link file name has to be set before FillData reads it.
            OpenForm = GetDbXmlFileName(dwgFileName)
            m_attribList = attribList

            OpenForm = FillData()
            ' The dialog is modal, so this function returns only after the user closes it.
            mfrmAttributeDatabase.ShowDialog()

        Catch ex As Exception
            ' True reports a failure, which matches the rest of this class.
            OpenForm = True
            MsgBox(ErrorToString)
        End Try
    End Function

    Public Function CloseForm() As Boolean
        Try
            mfrmAttributeDatabase.Close()
        Catch ex As Exception
            CloseForm = True
        End Try
    End Function

    Public Function ShowHLP() As Boolean
        ShowHelp(frmPdfViewer.DocItem.attribdb)
    End Function

    Public Function SetContextMnuTexte() As Boolean
        ' Each context-menu entry gets the caption of the button that does the same thing, so the
        ' two always read alike.
        mfrmAttributeDatabase.mnuNew.Text = mfrmAttributeDatabase.cmdNew.Text
        mfrmAttributeDatabase.mnuEdit.Text = mfrmAttributeDatabase.cmdEdit.Text
        mfrmAttributeDatabase.mnuDelete.Text = mfrmAttributeDatabase.cmdDelete.Text
        mfrmAttributeDatabase.mnuAddField.Text = mfrmAttributeDatabase.cmdAddField.Text
        mfrmAttributeDatabase.mnuEditField.Text = mfrmAttributeDatabase.cmdEditField.Text
        mfrmAttributeDatabase.mnuDeleteField.Text = mfrmAttributeDatabase.cmdDeleteField.Text
    End Function

    Public Function FillData() As Boolean
        Try
            ' Reads the link file into ConfigData before the list is filled from it.
            m_dataConnection.ReadDataConnection(m_dbXmlFile)
            ' Sorting is removed before the list is refilled. The rows then come in ConfigData
            ' order.
            mfrmAttributeDatabase.lstDataConnection.DeleteSorting()
            mfrmAttributeDatabase.lstDataConnection.DataSourceVisualization(GetListDataByConnectionItems())
            EnabledControls()
        Catch ex As Exception
            FillData = True
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the field list for the selected connection and shows that connection's filter text.
    ''' The user's sort column and direction are kept across the refill.
    ''' </summary>
    Public Function FillFieldData() As Boolean
        Try
            Dim sortItem As Integer = mfrmAttributeDatabase.lstDatafields.SortColumnIndex
            Dim sortOrderValue As Integer = mfrmAttributeDatabase.lstDatafields.SortColumnOrder
            mfrmAttributeDatabase.lstDatafields.DeleteSorting()

            Dim testId As Integer = mfrmAttributeDatabase.lstDataConnection.GetIdBySelectedItem()

            Dim dicListFields = New Dictionary(Of Integer, List(Of String))
            Dim listFieldValues As List(Of String)
            ' Throws if no connection is selected or the id is not in ConfigData. The catch then
            ' returns True.
            For Each item As FieldItem In m_dataConnection.ConfigData.Item(testId).Fields.Values
                listFieldValues = New List(Of String)
                listFieldValues.Add(item.Attrib)

                If item.DataType <> String.Empty Then
                    ' A field with a type shows as "name (type)". The type can still carry the "#"
                    ' format suffix that EditField adds.
                    listFieldValues.Add(item.Fieldname + " (" + item.DataType + ")")
                Else
                    listFieldValues.Add(item.Fieldname)
                End If

                ' The last two columns act as a yes/no pair. FieldType 0 gives yes in the first
                ' column and no in the second, and any other value swaps them.
                If item.FieldType = 0 Then
                    listFieldValues.Add(mfrmAttributeDatabase.lblYes.Text)
                    listFieldValues.Add(mfrmAttributeDatabase.lblNo.Text)
                Else
                    listFieldValues.Add(mfrmAttributeDatabase.lblNo.Text)
                    listFieldValues.Add(mfrmAttributeDatabase.lblYes.Text)
                End If

                dicListFields.Add(item.Id, listFieldValues)
            Next

            mfrmAttributeDatabase.txtSQL.Text = m_dataConnection.ConfigData.Item(testId).FilterString
            mfrmAttributeDatabase.lstDatafields.DataSourceVisualization(dicListFields)

            ' SortColumnOrder 0 means unsorted, 1 means ascending, and any other positive value
            ' means descending. The saved column index is reapplied to the refilled list.
            If sortOrderValue > 0 Then
                If sortOrderValue = 1 Then
                    mfrmAttributeDatabase.lstDatafields.SortByColumnIndex(sortItem, SortOrder.Ascending)
                Else
                    mfrmAttributeDatabase.lstDatafields.SortByColumnIndex(sortItem, SortOrder.Descending)
                End If
            End If

            EnabledControls()
        Catch ex As Exception
            FillFieldData = True
        End Try
    End Function

    ''' <summary>
    ''' Builds one list row per connection, keyed by the connection id. A failure part-way returns
    ''' the rows built so far.
    ''' </summary>
    Private Function GetListDataByConnectionItems() As Dictionary(Of Integer, List(Of String))
        GetListDataByConnectionItems = New Dictionary(Of Integer, List(Of String))
        Try
            For Each itemId As Integer In m_dataConnection.ConfigData.Keys
                Dim cItem = m_dataConnection.ConfigData.Item(itemId)
                Dim listValues As List(Of String) = GetListDataByConnectionItem(cItem)
                GetListDataByConnectionItems.Add(itemId, listValues)
            Next
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Gives the column values in this order: data source name, server, database and table.
    ''' EditDataConnection relies on this order when it updates a row in place.
    ''' </summary>
    Private Function GetListDataByConnectionItem(ByVal cItem As ConnectionItem) As List(Of String)
        GetListDataByConnectionItem = New List(Of String)
        Try
            GetListDataByConnectionItem.Add(GetDataSourcebyId(cItem.DataSource.ToString()))
            GetListDataByConnectionItem.Add(cItem.Server)
            GetListDataByConnectionItem.Add(cItem.DataBase)
            GetListDataByConnectionItem.Add(cItem.Table)
        Catch ex As Exception
        End Try
    End Function

    Public Function AddDataConnection() As Boolean
        Try
            ' The new id is one above the highest existing id, so an empty ConfigData gives id 1.
            ' If GetMaxConfigId fails it returns -1, which gives id 0.
            Dim newId As Integer = GetMaxConfigId() + 1
            AddDataConnection = m_dataConnection.AddConfig(newId)
            If AddDataConnection = False Then
                ' The list is rebuilt only when the new id really exists. The new row is then
                ' selected after the previous sort is restored.
                If m_dataConnection.ConfigData.ContainsKey(newId) Then
                    Dim sortItem As Integer = mfrmAttributeDatabase.lstDataConnection.SortColumnIndex
                    Dim sortOrderValue As Integer = mfrmAttributeDatabase.lstDataConnection.SortColumnOrder
                    mfrmAttributeDatabase.lstDataConnection.DeleteSorting()
                    mfrmAttributeDatabase.lstDataConnection.DataSourceVisualization(GetListDataByConnectionItems())

                    If sortOrderValue > 0 Then
                        If sortOrderValue = 1 Then
                            mfrmAttributeDatabase.lstDataConnection.SortByColumnIndex(sortItem, SortOrder.Ascending)
                        Else
                            mfrmAttributeDatabase.lstDataConnection.SortByColumnIndex(sortItem, SortOrder.Descending)
                        End If
                    End If

                    mfrmAttributeDatabase.lstDataConnection.SelectItemsById(newId)
                End If
            End If
            mfrmAttributeDatabase.lstDataConnection.Focus()
            ' Brings the field list up to date for whatever row is now selected.
            AddDataConnection = FillFieldData()

            EnabledControls()
        Catch ex As Exception
            AddDataConnection = True
        End Try
    End Function

    Public Function EditDataConnection() As Boolean
        Try
            Dim testId As Integer = mfrmAttributeDatabase.lstDataConnection.GetIdBySelectedItem()
            Dim msgResult As DialogResult
            ' The yes/no question is asked only when the connection already has field mappings.
            ' With no mappings, the edit goes ahead as if the user answered Yes.
            If m_dataConnection.ConfigData.Item(testId).Fields.Count > 0 Then
                msgResult = ShowQuestionMsgBox(5185)
            Else
                msgResult = Windows.Forms.DialogResult.Yes
            End If

            If msgResult = Windows.Forms.DialogResult.Yes Then
                ' On Yes, the field mappings and the filter are cleared before the connection
                ' editor opens. They are gone even if that editor is later cancelled.
                m_dataConnection.DeleteFieldItems(testId)
                m_dataConnection.ConfigData.Item(testId).FilterString = String.Empty
                mfrmAttributeDatabase.lstDatafields.Items.Clear()

                mfrmAttributeDatabase.txtSQL.Text = ""
                Dim retIsNew As Boolean = False
                EditDataConnection = m_dataConnection.EditConfig(testId, retIsNew)
                If EditDataConnection = False Then
                    ' The list row is updated in place only when EditConfig reports retIsNew. The
                    ' row's cells are filled from GetListDataByConnectionItem in its column order.
                    If retIsNew Then
                        Dim rowData As List(Of String) = GetListDataByConnectionItem(m_dataConnection.ConfigData.Item(testId))
                        Dim addItem As ListViewItem = mfrmAttributeDatabase.lstDataConnection.SelectedItems.Item(0)
                        addItem.Text = rowData(0)
                        addItem.SubItems(1).Text = rowData(1)
                        addItem.SubItems(2).Text = rowData(2)
                        addItem.SubItems(3).Text = rowData(3)
                    End If
                End If
            End If

            EnabledControls()
        Catch ex As Exception
            EditDataConnection = True
        End Try
    End Function

    Public Function DeleteDataConnection() As Boolean
        Try
            Dim testId As Integer = mfrmAttributeDatabase.lstDataConnection.GetIdBySelectedItem()
            If m_dataConnection.ConfigData.ContainsKey(testId) Then
                Dim msgResult As DialogResult = ShowQuestionMsgBox(5186)
                If msgResult = Windows.Forms.DialogResult.Yes Then
                    ' The entry is removed from ConfigData only. The file keeps it until
                    ' SaveDataConnection writes the file again.
                    m_dataConnection.ConfigData.Remove(testId)

                    Dim sortItem As Integer = mfrmAttributeDatabase.lstDataConnection.SortColumnIndex
                    Dim sortOrderValue As Integer = mfrmAttributeDatabase.lstDataConnection.SortColumnOrder
                    mfrmAttributeDatabase.lstDataConnection.DeleteSorting()
                    ' The list is rebuilt without the deleted row, and the previous sort is
                    ' reapplied. No row is selected afterwards.
                    mfrmAttributeDatabase.lstDataConnection.DataSourceVisualization(GetListDataByConnectionItems())

                    If sortOrderValue > 0 Then
                        If sortOrderValue = 1 Then
                            mfrmAttributeDatabase.lstDataConnection.SortByColumnIndex(sortItem, SortOrder.Ascending)
                        Else
                            mfrmAttributeDatabase.lstDataConnection.SortByColumnIndex(sortItem, SortOrder.Descending)
                        End If
                    End If
                End If
            End If

            EnabledControls()
        Catch ex As Exception
            DeleteDataConnection = True
        End Try
    End Function

    Public Function SaveDataConnection() As Boolean
        Try
            ' Writes all of ConfigData, including deletions and filter edits, to the path that
            ' GetDbXmlFileName set.
            m_dataConnection.WriteDataConnection(m_dbXmlFile)
        Catch ex As Exception
            SaveDataConnection = True
        End Try
    End Function

    Public Function SaveSqlFilterText() As Boolean
        Try
            ' Copies the text typed in the SQL box into the selected connection, but only when a
            ' connection is selected.
            If mfrmAttributeDatabase.lstDataConnection.SelectedItems.Count > 0 Then
                Dim testId As Integer = mfrmAttributeDatabase.lstDataConnection.GetIdBySelectedItem()
                m_dataConnection.ConfigData.Item(testId).FilterString = mfrmAttributeDatabase.txtSQL.Text
            End If
        Catch ex As Exception
            SaveSqlFilterText = True
        End Try
    End Function

    ''' <summary>
    ''' Reads the column names and types of the selected connection's table into m_dataFields. It
    ''' returns True if the read throws.
    ''' </summary>
    Private Function GetDataFields() As Boolean
        GetDataFields = False
        Try
            m_dataFields = Nothing
            Dim testId As Integer = mfrmAttributeDatabase.lstDataConnection.GetIdBySelectedItem()

            Dim cItem = m_dataConnection.ConfigData.Item(testId)
            ' The data source id is passed as a string together with server, database and table.
            ' These are the same values shown in the connection row.
            m_dataFields = m_dataConnection.ReadConfigFields(CStr(cItem.DataSource), cItem.Server, cItem.DataBase, cItem.Table)
        Catch ex As Exception
            GetDataFields = True
        End Try
    End Function

    Public Function EnabledControls() As Boolean
        ' The connection buttons and the Fields tab need a selected connection. The field buttons
        ' also need a selected field row.
        If mfrmAttributeDatabase.lstDataConnection.SelectedItems.Count > 0 Then
            mfrmAttributeDatabase.cmdDelete.Enabled = True
            mfrmAttributeDatabase.cmdEdit.Enabled = True
            mfrmAttributeDatabase.tabFields.Enabled = True
            If mfrmAttributeDatabase.lstDatafields.SelectedItems.Count > 0 Then
                mfrmAttributeDatabase.cmdDeleteField.Enabled = True
                mfrmAttributeDatabase.cmdEditField.Enabled = True
            Else
                mfrmAttributeDatabase.cmdDeleteField.Enabled = False
                mfrmAttributeDatabase.cmdEditField.Enabled = False
            End If

            ' With no connection selected, the field buttons keep their last state. They sit on
            ' the disabled tab, so they cannot be used.
            EnabledSqlTextbox()
        Else
            mfrmAttributeDatabase.cmdDelete.Enabled = False
            mfrmAttributeDatabase.cmdEdit.Enabled = False
            mfrmAttributeDatabase.tabFields.Enabled = False
        End If
    End Function

    Public Function EnabledSqlTextbox() As Boolean
        ' The SQL test button is enabled only when the filter text is not empty.
        If mfrmAttributeDatabase.txtSQL.Text.Length > 0 Then
            mfrmAttributeDatabase.cmdTestSql.Enabled = True
        Else
            mfrmAttributeDatabase.cmdTestSql.Enabled = False
        End If
    End Function

    Public Function EnabledContextMnuItems() As Boolean
        ' Each menu entry copies its button's Enabled state, so it should run after
        ' EnabledControls.
        mfrmAttributeDatabase.mnuNew.Enabled = mfrmAttributeDatabase.cmdNew.Enabled
        mfrmAttributeDatabase.mnuEdit.Enabled = mfrmAttributeDatabase.cmdEdit.Enabled
        mfrmAttributeDatabase.mnuDelete.Enabled = mfrmAttributeDatabase.cmdDelete.Enabled
        mfrmAttributeDatabase.mnuAddField.Enabled = mfrmAttributeDatabase.cmdAddField.Enabled
        mfrmAttributeDatabase.mnuEditField.Enabled = mfrmAttributeDatabase.cmdEditField.Enabled
        mfrmAttributeDatabase.mnuDeleteField.Enabled = mfrmAttributeDatabase.cmdDeleteField.Enabled
    End Function

    Private Function GetMaxConfigId() As Integer
        GetMaxConfigId = 0
        Try
            ' Scans all keys for the largest one. An empty ConfigData gives 0.
            For Each num As Integer In m_dataConnection.ConfigData.Keys
                If num > GetMaxConfigId Then
                    GetMaxConfigId = num
                End If
            Next
        Catch ex As Exception
            GetMaxConfigId = -1
        End Try
    End Function

    Private Function GetDataSourceByName(ByVal dataSourceName As String) As Integer
        GetDataSourceByName = 0
        Try
            Dim cnt As Integer = 0
            ' Returns the position of the matching name, or 0 if none matches. If a name appears
            ' twice, the later position wins.
            For Each name As String In m_dataSources
                If name = dataSourceName Then
                    GetDataSourceByName = cnt
                End If
                cnt = cnt + 1
            Next
        Catch ex As Exception
            GetDataSourceByName = 0
        End Try
    End Function

    Private Function GetDataSourcebyId(ByVal dataSourceId As String) As String
        GetDataSourcebyId = "Unknown"

        Try
            ' The id string is parsed and used as a list index. For example "1" gives "MS Access".
            ' Text that is not a number, or an index outside 0 to 2, falls back to "Unknown".
            GetDataSourcebyId = m_dataSources(Convert.ToInt32(dataSourceId))
        Catch ex As Exception
            GetDataSourcebyId = "Unknown"
        End Try
    End Function

    Private Function GetDbXmlFileName(ByVal dwgfileName As String) As Boolean
        GetDbXmlFileName = False

        Try
            ' The link file sits next to the drawing and has the extension .adc.
            Dim posPoint As Integer = dwgfileName.LastIndexOf(".")
            ' When five or more characters, the dot included, start at the last dot, that text
            ' does not count as an extension and ".adc" is appended. "plan.dwg" (4 characters)
            ' becomes "plan.adc", but "plan.v12345" becomes "plan.v12345.adc". With no dot,
            ' posPoint is -1, so a name of five or more characters also gets ".adc" appended.
            If (dwgfileName.Length - posPoint) > 5 Then
                m_dbXmlFile = dwgfileName + ".adc"
            Else
                m_dbXmlFile = dwgfileName.Substring(0, posPoint) + ".adc"
            End If

        Catch ex As Exception
            Return True
        End Try
    End Function

    Public Function AddField() As Boolean
        Dim retError As Boolean = False

        Try
            ' -1 tells EditField to add a new mapping instead of changing an existing one.
            Return EditField(-1)
        Catch ex As Exception
            retError = True
        End Try

        Return retError
    End Function

    Public Function EditField() As Boolean
        Dim retError As Boolean = False

        Try
            Dim fldId As Integer = -1
            ' With no field row selected, this also ends in add mode.
            If mfrmAttributeDatabase.lstDatafields.SelectedItems.Count > 0 Then
                fldId = mfrmAttributeDatabase.lstDatafields.GetIdBySelectedItem()
            End If
            Return EditField(fldId)
        Catch ex As Exception
            retError = True
        End Try

        Return retError
    End Function

    ''' <summary>
    ''' Runs the field-mapping dialog. It offers the drawing's attribute names and the table's
    ''' columns, sets the controls from an existing mapping when fldId is not -1, saves the user's
    ''' choice, rebuilds the filter and refreshes the field list.
    ''' </summary>
    Private Function EditField(ByVal fldId As Integer) As Boolean
        EditField = False

        Try
            Dim addFunc As Boolean = False
            If fldId = -1 Then
                addFunc = True
            End If

            ' The selected connection is the one the mapping is saved to.
            Dim testId As Integer = mfrmAttributeDatabase.lstDataConnection.GetIdBySelectedItem()

            Dim frmDataField = New frmAttributeDataField
            GetFormResStrings(frmDataField)

            frmDataField.LabelText = mfrmAttributeDatabase.lblLabelText.Text

            Dim cnt As Integer = 0
            Dim dicListData = New Dictionary(Of Integer, List(Of String))
            Dim listFieldValues As List(Of String)
            Dim fields = New List(Of String)
            Dim item As String
            ' Attribute names are sorted by name and given list ids 1, 2, 3 and so on. These ids
            ' exist only inside this dialog.
            For Each item In m_attribList.Keys
                fields.Add(item)
            Next
            fields.Sort()
            For Each item In fields
                cnt = cnt + 1
                listFieldValues = New List(Of String)

                listFieldValues.Add(item)
                dicListData.Add(cnt, listFieldValues)
            Next
            fields = Nothing

            frmDataField.lstAttributes.DataSourceVisualization(dicListData)

            ' The columns are read fresh from the database each time. If that fails, the column
            ' list stays empty and EditField starts as True.
            EditField = GetDataFields()
            If EditField = False Then
                cnt = 0
                Dim dicListFields = New Dictionary(Of Integer, List(Of String))
                Dim listFields As List(Of String)
                Dim fieldDbKeys = New List(Of String)
                For Each item In m_dataFields.Keys
                    fieldDbKeys.Add(item)
                Next
                fieldDbKeys.Sort()
                ' Each column row holds the name and the type. The type in the second cell becomes
                ' the stored DataType when the dialog is confirmed.
                For Each item In fieldDbKeys
                    cnt = cnt + 1
                    listFields = New List(Of String)

                    listFields.Add(item)
                    listFields.Add(m_dataFields.Item(item))
                    dicListFields.Add(cnt, listFields)
                Next

                fieldDbKeys = Nothing

                frmDataField.lstDatafields.DataSourceVisualization(dicListFields)
            End If

            If fldId > -1 Then
                If m_dataConnection.ConfigData.Item(testId).Fields.ContainsKey(fldId) Then
                    Dim fldItem As FieldItem = m_dataConnection.ConfigData.Item(testId).Fields.Item(fldId)

                    ' The existing mapping's attribute and column are found by matching text. If a
                    ' name is not in the list, nothing is selected.
                    For Each lvItem As ListViewItem In frmDataField.lstAttributes.Items
                        If lvItem.Text = fldItem.Attrib Then
                            lvItem.Selected = True
                        End If
                    Next

                    For Each lvItem As ListViewItem In frmDataField.lstDatafields.Items
                        If lvItem.Text = fldItem.Fieldname Then
                            lvItem.Selected = True
                        End If
                    Next

                    If fldItem.FieldType = 0 Then
                        frmDataField.optType0.Checked = True
                    Else
                        frmDataField.optType1.Checked = True
                    End If

                    If fldItem.Linking = 0 Then
                        frmDataField.optAnd.Checked = True
                    Else
                        frmDataField.optOr.Checked = True
                    End If

                    frmDataField.cboOperatr.Text = fldItem.Operator
                    Dim posType As Integer = fldItem.DataType.IndexOf("#")
                    If posType > -1 Then
                        If fldItem.DataType.Length > (posType + 2) Then
                            frmDataField.CurSqlType = fldItem.DataType.Substring((posType + 1), 1).ToUpper
                            frmDataField.CurSqlFormat = fldItem.DataType.Substring(posType + 2)
                        End If
                    End If
                End If
            End If

            frmDataField.SetLabeltext()
            ' A mapping with no operator shows "=" by default.
            If frmDataField.cboOperatr.Text = String.Empty Then
                frmDataField.cboOperatr.Text = "="
            End If

            frmDataField.ShowDialog()

            ' Nothing is saved unless the dialog ends with ReturnValue True. Saving reads the
            ' first selected item of both lists.
            If frmDataField.ReturnValue = True Then
                Dim fldType As Integer
                If frmDataField.optType0.Checked Then
                    fldType = 0
                Else
                    fldType = 1
                End If
                Dim linkType As Integer
                If frmDataField.optAnd.Checked Then
                    linkType = 0
                Else
                    linkType = 1
                End If

                Dim showWarning As Boolean = False
                Dim fieldType As String = frmDataField.lstDatafields.SelectedItems(0).SubItems(1).Text
                If fldType = 0 Then
                    ' The "#type format" suffix is added only for FieldType 0 and only when a
                    ' format was chosen. Other mappings store the bare column type.
                    If frmDataField.CurSqlFormat <> String.Empty Then
                        fieldType = fieldType & "#" & frmDataField.CurSqlType & frmDataField.CurSqlFormat
                    End If
                End If

                EditField = m_dataConnection.EditFieldItem(testId, fldId, fldType, frmDataField.lstDatafields.SelectedItems(0).Text, _
                                             frmDataField.lstAttributes.SelectedItems(0).Text, fieldType, _
                                             linkType, frmDataField.cboOperatr.Text, showWarning)

                ' New mappings pass the connection's MaxFieldId to the filter generator. Edited
                ' mappings pass -1.
                If addFunc Then
                    EditField = m_dataConnection.GenerateSqlFilterString(testId, m_dataConnection.MaxFieldId)
                Else
                    EditField = m_dataConnection.GenerateSqlFilterString(testId, -1)
                End If

                mfrmAttributeDatabase.txtSQL.Text = m_dataConnection.ConfigData.Item(testId).FilterString
            End If
            frmDataField.Dispose()
            frmDataField = Nothing

            ' The field list is rebuilt whether the dialog was confirmed or cancelled, so its
            ' result replaces any earlier error value. An edited row is selected again afterwards,
            ' but a new one is not.
            EditField = FillFieldData()
            If fldId > -1 Then
                mfrmAttributeDatabase.lstDatafields.SelectItemsById(fldId)
            End If
        Catch ex As Exception
            EditField = True
        End Try
    End Function

    Public Function DeleteField() As Boolean
        DeleteField = False

        Try
            ' The question is asked before the selection is read. With no selected field,
            ' GetIdBySelectedItem or SelectedItems(0) can throw, and the catch returns True.
            Dim msgResult As DialogResult = ShowQuestionMsgBox(5187)
            If msgResult = Windows.Forms.DialogResult.Yes Then
                Dim testConId As Integer = -1
                testConId = mfrmAttributeDatabase.lstDataConnection.GetIdBySelectedItem()
                Dim testFldId As Integer = -1
                testFldId = mfrmAttributeDatabase.lstDatafields.GetIdBySelectedItem()

                DeleteField = m_dataConnection.RemoveFieldItem(testConId, testFldId)
                If DeleteField = False Then
                    ' The list row is removed directly instead of rebuilding the list, so the
                    ' current sort order stays as it was.
                    mfrmAttributeDatabase.lstDatafields.SelectedItems(0).Remove()
                    ' The filter is rebuilt without the removed mapping and shown in the SQL box.
                    DeleteField = m_dataConnection.GenerateSqlFilterString(testConId, -1)
                    mfrmAttributeDatabase.txtSQL.Text = m_dataConnection.ConfigData.Item(testConId).FilterString
                End If
            End If
        Catch ex As Exception
            DeleteField = True
        End Try
    End Function

    Public Function GenerateSqlString() As Boolean
        GenerateSqlString = False
        Try
            Dim testId As Integer = -1
            testId = mfrmAttributeDatabase.lstDataConnection.GetIdBySelectedItem()

            ' The filter is regenerated from the current mappings. Any text typed into the SQL box
            ' is replaced.
            GenerateSqlString = m_dataConnection.GenerateSqlFilterString(testId, -1)
            mfrmAttributeDatabase.txtSQL.Text = m_dataConnection.ConfigData.Item(testId).FilterString
        Catch ex As Exception
            GenerateSqlString = True
        End Try
    End Function

    ''' <summary>
    ''' The data test of a drawing's data link without its dialog: the first connection of the
    ''' link file is the one tested. Returns True on error.
    ''' </summary>
    Public Function OpenDataTest(ByVal dwgFileName As String) As Boolean
        ' OrElse skips FillData when no file name could be worked out.
        OpenDataTest = GetDbXmlFileName(dwgFileName) OrElse FillData()
        If OpenDataTest = False AndAlso mfrmAttributeDatabase.lstDataConnection.Items.Count > 0 Then
            ' The list keeps a selection once it has its window, as in the shown dialog.
            mfrmAttributeDatabase.lstDataConnection.Handle.ToInt64()
            mfrmAttributeDatabase.lstDataConnection.Items(0).Selected = True
        End If
        ' The test runs only when the file was read. If the file has no connections,
        ' AddAttribsInDataTable reports the missing rows.
        If OpenDataTest = False Then OpenDataTest = StartDataTest()
    End Function

    Public Function StartDataTest() As Boolean
        StartDataTest = False

        Try
            ' A new test dialog is made for each run. It is shown only when both the input and the
            ' output tables have rows.
            mfrmDataTest = New frmDataTest
            mfrmDataTest.m_cfrmAttributeDatabase = Me
            If AddAttribsInDataTable() = False Then
                mfrmDataTest.ShowDialog()
            End If
        Catch ex As Exception
            StartDataTest = True
        End Try
    End Function

    Private Function AddAttribsInDataTable() As Boolean
        AddAttribsInDataTable = False
        Try
            ' Both tables start empty on each call, so an earlier test leaves nothing behind.
            m_dtIn = GenerateAttribDataTable("attribsinput")
            m_dtOut = GenerateAttribDataTable("attribsoutput")
            If mfrmAttributeDatabase.lstDataConnection.SelectedItems.Count > 0 Then
                Dim testConId As Integer = -1
                testConId = mfrmAttributeDatabase.lstDataConnection.GetIdBySelectedItem()
                For Each item As FieldItem In m_dataConnection.ConfigData.Item(testConId).Fields.Values
                    Dim dr As DataRow
                    ' FieldType 0 mappings become output rows, filled in by the query. All other
                    ' mappings become input rows, whose values the user types in.
                    If item.FieldType = 0 Then
                        dr = m_dtOut.NewRow()
                        dr.Item(0) = item.Attrib
                        dr.Item(1) = item.Fieldname
                        dr.Item(2) = ""
                        m_dtOut.Rows.Add(dr)
                    Else
                        dr = m_dtIn.NewRow()
                        dr.Item(0) = item.Attrib
                        dr.Item(1) = item.Fieldname
                        dr.Item(2) = ""
                        m_dtIn.Rows.Add(dr)
                    End If
                Next

                ' Marks the new rows as unchanged before they are bound to the grids.
                m_dtIn.AcceptChanges()
                m_dtOut.AcceptChanges()
            End If
            ' The test needs at least one input and one output mapping. The message shown depends
            ' on which side is empty, or whether both are.
            If (m_dtIn.Rows.Count > 0 And m_dtOut.Rows.Count > 0) Then
                mfrmDataTest.dgvAttribIn.DataSourceVisualization(m_dtIn)
                mfrmDataTest.dgvAttribOut.DataSourceVisualization(m_dtOut)
            Else
                AddAttribsInDataTable = True
                If (m_dtIn.Rows.Count = 0 And m_dtOut.Rows.Count = 0) Then
                    ShowMsgBox(5180)
                ElseIf m_dtIn.Rows.Count = 0 Then
                    ShowMsgBox(5181)
                Else
                    ShowMsgBox(5182)
                End If
            End If
        Catch ex As Exception
            AddAttribsInDataTable = True
        End Try
    End Function

    ''' <summary>
    ''' Creates a table with three string columns: attribute, field and value. Rows are addressed as
    ''' 0, 1 and 2 by the callers.
    ''' </summary>
    Private Function GenerateAttribDataTable(ByVal dtName As String) As DataTable
        GenerateAttribDataTable = New DataTable(dtName)
        Dim dc As DataColumn

        dc = New DataColumn("attribute")
        dc.DataType = System.Type.GetType("System.String")
        GenerateAttribDataTable.Columns.Add(dc)

        dc = New DataColumn("field")
        dc.DataType = System.Type.GetType("System.String")
        GenerateAttribDataTable.Columns.Add(dc)

        dc = New DataColumn("value")
        dc.DataType = System.Type.GetType("System.String")
        GenerateAttribDataTable.Columns.Add(dc)
    End Function

    ''' <summary>
    ''' Runs the test query. Each step runs only if the one before returned False, and any step
    ''' returning True ends with a message instead of results.
    ''' </summary>
    Public Function ExecuteDataTest() As Boolean
        Try
            Dim testConId As Integer = mfrmAttributeDatabase.lstDataConnection.GetIdBySelectedItem()
            Dim testAttributes As Dictionary(Of String, String) = New Dictionary(Of String, String)
            Dim AllFieldsDone As Boolean = True

            For Each dr As DataRow In m_dtIn.Rows
                ' Every input row needs a value before the query runs. An empty value cell stops
                ' the run with a message.
                If dr.Item(2).ToString() = String.Empty Then
                    AllFieldsDone = False
                Else
                    ' The attribute name is the key. If two input rows share an attribute name,
                    ' Add throws and the catch returns True.
                    testAttributes.Add(dr.Item(0).ToString(), dr.Item(2).ToString())
                End If
            Next

            If AllFieldsDone = False Then
                ShowMsgBox(5183)
            Else
                ' Values from an earlier run are cleared, then this run's input values are set.
                ' Only after that is the filter filled and the query started.
                ExecuteDataTest = m_dataConnection.DeleteFieldValues(testConId)
                If ExecuteDataTest = False Then
                    ExecuteDataTest = m_dataConnection.SetFieldValues(testConId, testAttributes)
                End If
                If ExecuteDataTest = False Then
                    ExecuteDataTest = m_dataConnection.FillSqlFilterString(testConId)
                End If
                If ExecuteDataTest = False Then
                    ExecuteDataTest = m_dataConnection.StartQueryData(testConId)
                End If

                Dim testData As Dictionary(Of String, String) = New Dictionary(Of String, String)
                For Each dr As DataRow In m_dtOut.Rows
                    ' Each output attribute starts with an empty value, and GetFieldValues fills
                    ' it in.
                    testData.Add(dr.Item(0).ToString(), String.Empty)
                Next

                If ExecuteDataTest = False Then
                    ExecuteDataTest = m_dataConnection.GetFieldValues(testConId, testData, True)
                End If
                If ExecuteDataTest = False Then
                    ' The results page is added once and reused on later runs, so the tab control
                    ' never has more than two pages.
                    If mfrmDataTest.tabData.TabPages.Count < 2 Then
                        mfrmDataTest.tabData.TabPages.Add(mfrmDataTest.PageOut)
                    End If

                    For Each dr As DataRow In m_dtOut.Rows
                        ' Copies each result into the value column of its output row, which the
                        ' output grid displays.
                        If testData.ContainsKey(dr.Item(0).ToString()) Then
                            dr.Item(2) = testData.Item(dr.Item(0).ToString())
                        End If
                    Next
                    mfrmDataTest.tabData.SelectedIndex = 1
                Else
                    ShowMsgBox(5184)
                End If

                ' After the query has been run, the cancel button shows the close caption.
                mfrmDataTest.cmdAbbruch.Text = mfrmDataTest.lblClose.Text
            End If
        Catch ex As Exception
            ExecuteDataTest = True
        End Try
    End Function

    Private Function ShowMsgBox(ByVal msgTag As Integer) As Boolean
        Try
            If m_resMan Is Nothing Then
                ' Created on first use with the configured language. ShowQuestionMsgBox shares the
                ' same instance.
                m_resMan = New Common.Resource(Config.Language)
            End If
            Call New Controls.ExtendedMessageBox(m_resMan.StrResManager).MsgBox(Controls.ExtendedMessageBox.MessageType.Info, msgTag)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    Private Function ShowQuestionMsgBox(ByVal msgTag As Integer) As DialogResult
        ' If showing the question fails, the result stays OK, which is not Yes. Callers then take
        ' no action, as if the user had declined.
        Dim msgResult As DialogResult = Windows.Forms.DialogResult.OK
        Try
            If m_resMan Is Nothing Then
                m_resMan = New Common.Resource(Config.Language)
            End If
            msgResult = New Controls.ExtendedMessageBox(m_resMan.StrResManager).MsgBox(Controls.ExtendedMessageBox.MessageType.Question, msgTag)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return msgResult
    End Function
End Class
