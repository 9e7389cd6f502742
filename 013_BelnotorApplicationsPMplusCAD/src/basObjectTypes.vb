''' <summary>
''' Builds, once, a case-insensitive dictionary whose keys are AutoCAD entity class names, including
''' wildcard patterns such as AcDb*Text and AcDb*Dimension*, and whose values start empty. The
''' dictionary is passed to GetResDictStringValues of a Common.Resource built for the language in
''' Config.Language, and the result is cached in m_objTypesDisplays. Config must be loaded before
''' the first call. Later calls return the same instance, so a language change made afterwards is
''' not picked up. Because keys ignore case, adding a name that differs from an existing key only in
''' case would throw.
''' </summary>
Module basObjectTypes
    Private m_objTypesDisplays As Generic.Dictionary(Of String, String)

    Public Function ObjTypeDisplays() As Generic.Dictionary(Of String, String)
        If IsNothing(m_objTypesDisplays) Then
            Dim sLang As String = Config.Language
            Dim Resource As Common.Resource = New Common.Resource(sLang)

            m_objTypesDisplays = New Generic.Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

            m_objTypesDisplays.Add("AcDbBlockReference", String.Empty)
            m_objTypesDisplays.Add("AcDbLine", String.Empty)
            m_objTypesDisplays.Add("AcDbMline", String.Empty)
            m_objTypesDisplays.Add("AcDbPolyline", String.Empty)
            m_objTypesDisplays.Add("AcDb2dPolyline", String.Empty)
            m_objTypesDisplays.Add("AcDb3dPolyline", String.Empty)
            m_objTypesDisplays.Add("AcDb*line", String.Empty)
            m_objTypesDisplays.Add("AcDb*Polyline", String.Empty)
            m_objTypesDisplays.Add("AcDbHatch", String.Empty)
            m_objTypesDisplays.Add("AcDbPoint", String.Empty)
            m_objTypesDisplays.Add("AcDbCircle", String.Empty)
            m_objTypesDisplays.Add("AcDbEllipse", String.Empty)
            m_objTypesDisplays.Add("AcDbArc", String.Empty)
            m_objTypesDisplays.Add("AcDbText", String.Empty)
            m_objTypesDisplays.Add("AcDbMText", String.Empty)
            m_objTypesDisplays.Add("AcDb*Text", String.Empty)

            m_objTypesDisplays.Add("AcDb*Dimension*", String.Empty)
            m_objTypesDisplays.Add("AcDbRadialDimension", String.Empty)
            m_objTypesDisplays.Add("AcDbDiametricDimension", String.Empty)
            m_objTypesDisplays.Add("AcDbRadialDimensionLarge", String.Empty)
            m_objTypesDisplays.Add("AcDbArcDimension", String.Empty)
            m_objTypesDisplays.Add("AcDbRotatedDimension", String.Empty)
            m_objTypesDisplays.Add("AcDbOrdinateDimension", String.Empty)
            m_objTypesDisplays.Add("AcDbAlignedDimension", String.Empty)
            m_objTypesDisplays.Add("AcDb2LineAngularDimension", String.Empty)
            m_objTypesDisplays.Add("AcDb3LineAngularDimension", String.Empty)

            Resource.GetResDictStringValues(m_objTypesDisplays)
        End If

        ObjTypeDisplays = m_objTypesDisplays
    End Function
End Module
