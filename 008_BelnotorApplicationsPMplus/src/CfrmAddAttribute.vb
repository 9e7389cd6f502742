''' <summary>
''' Controller of frmAddAttribute: the user picks a known title-block attribute (or types a
''' designation and key), sets height, angle and alignment, and the values go to
''' CADApplication.AddBlockattribute. AttValues stays Nothing when the form is cancelled.
''' </summary>
Public Class CfrmAddAttribute
    Private m_form As frmAddAttribute
    Private m_attributes As Dictionary(Of String, String)

    ''' <summary>
    ''' Order as AddBlockattribute takes them: key, designation (prompt), default text, text height,
    ''' angle, point prompt, alignment.
    ''' </summary>
    Public Property AttValues As List(Of String)

    Public Function OpenForm() As Boolean
        Try
            m_form = New frmAddAttribute
            m_form.m_cfrmAddAttribute = Me
            m_attributes = FillAttributeDictionary(GetResObject)
            FillAlignmentListeToComboBox(m_form.cboAlignment, GetResObject, False)
            FillListViewData()
            SetControlOptions()
            m_form.ShowDialog()
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Lists the known attributes whose designation or key contains the search text.
    ''' </summary>
    Public Function FillListViewData() As Boolean
        Try
            Dim find As String = m_form.txtFind.Text.Trim.ToUpper
            m_form.lstAttributes.Items.Clear()
            If m_attributes Is Nothing Then Return False
            For Each key As String In m_attributes.Keys
                Dim attKey As String = key.Substring(1).ToUpper
                Dim text As String = m_attributes(key)
                If find = String.Empty OrElse text.ToUpper.Contains(find) OrElse attKey.Contains(find) Then
                    m_form.lstAttributes.Items.Add(New ListViewItem(New String() {text, attKey}))
                End If
            Next
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Takes designation and key of the selected list item into the text boxes.
    ''' </summary>
    Public Function ItemSelect() As Boolean
        If m_form.lstAttributes.SelectedItems.Count > 0 Then
            Dim item As ListViewItem = m_form.lstAttributes.SelectedItems(0)
            m_form.txtAttribute.Text = item.SubItems(0).Text
            m_form.txtAttKey.Text = item.SubItems(1).Text
        End If
        Return False
    End Function

    ''' <summary>
    ''' OK only with a designation and a key without blanks.
    ''' </summary>
    Public Function SetControlOptions() As Boolean
        Dim key As String = m_form.txtAttKey.Text.Trim
        m_form.cmdOK.Enabled = m_form.txtAttribute.Text.Trim <> String.Empty AndAlso key <> String.Empty AndAlso Not key.Contains(" ")
        Return False
    End Function

    Public Function InsertAttribute() As Boolean
        Dim alignment As String = "0"
        If m_form.cboAlignment.SelectedValue IsNot Nothing Then alignment = m_form.cboAlignment.SelectedValue.ToString
        AttValues = New List(Of String) From {m_form.txtAttKey.Text.Trim.ToUpper, m_form.txtAttribute.Text, "",
                                              m_form.txtHoehe.Text, m_form.cboAngle.Text, m_form.lblGetPoint.Text, alignment}
        m_form.Close()
        Return False
    End Function

    Public Function ClosedForm() As Boolean
        AttValues = Nothing
        m_form.Close()
        Return False
    End Function
End Class
