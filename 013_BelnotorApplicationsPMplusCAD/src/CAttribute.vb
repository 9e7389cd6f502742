''' <summary>
''' Wraps one AutoCAD attribute COM object, which the constructor looks up by handle, AttributeObj
''' assigns, or an AddAttribute overload creates in the model or paper space of AcadDoc. Most text
''' and geometry properties forward to that object and fall back to a default (empty string, 0, True
''' or Nothing) while none is held. Alignment and the Mode properties read the object without a
''' check and throw a NullReferenceException then. ObjId, EEDType, ParentRef, ViewportRef and the
''' Legenden properties only keep values in this instance, and the shown code never writes them to
''' the drawing. Every method catches its exception and reports failure by returning True, or
''' success by returning False.
''' </summary>
Public Class CAttribute
	#Region "Definition"

	#End Region 'Definition

	#Region "Eigenschaften"

	Dim m_objId 	 	As Long
	Dim m_handle		As String
	''' <summary>
	''' EEDType starts as TextModell and changes only through the EEDType property.
	''' </summary>
	Dim m_eedType		As CXData.EEDType = CXData.EEDType.TextModell
	Dim m_layout		As Autodesk.AutoCAD.Interop.Common.AcadLayout
	Dim m_document		As Autodesk.AutoCAD.Interop.AcadDocument
	Dim m_attribObj		As Autodesk.AutoCAD.Interop.Common.AcadAttribute
	Dim m_parentRef		As String = String.Empty			     			    		    ' Flächenobjekt-Referenz
	Dim m_viewportRef	As String = String.Empty			 			 				' Viewport-Referenz
	''' <summary>
	''' The three Legenden indexes start at -1 and the item type starts empty, and they keep those
	''' values until the matching property is set.
	''' </summary>
	Dim m_legContext  As Integer = -1															' Kontext LP
	Dim m_legLayout  As Integer = -1															' Layout LP
	Dim m_legItem  As Integer = -1																' Item LP
	Dim m_legItemType As String = String.Empty							      	' Item LP
	#End Region 'Eigenschaften

	#Region "Konstruktoren"

	Public Sub New()

	End Sub

	''' <summary>
	''' Resolves the handle through VbHandleToObject. Any exception leaves m_attribObj Nothing, so
	''' the guarded properties return their defaults and the unguarded ones throw.
	''' </summary>
	Sub New(handle As String)
		Try
			m_attribObj = VbHandleToObject(handle)

		Catch ex As Exception
			m_attribObj = Nothing

		End Try

	End Sub

	#End Region ' Konstruktoren

	#Region "Properties"

	Public Property ObjId() As Long
		Set(value As Long)
			m_objId = value
		End Set
		Get
			Return m_objId
		End Get
	End Property

	''' <summary>
	''' Read live from the wrapped attribute, so it is empty while no attribute is held.
	''' </summary>
	Public ReadOnly Property Handle() As String
		Get
			Dim  myHandle As String = String.Empty
			If m_attribObj IsNot Nothing Then
				myHandle = m_attribObj.Handle
			End If
			Return myHandle
		End Get
	End Property

	Public Property EEDType() As CXData.EEDType 								 	    ' Lesen / Schreiben
		Set (value As CXData.EEDType)
			m_eedType = value
		End Set
		Get
			Return m_eedType
		End Get
	End Property

	''' <summary>
	''' Without an attribute the getter reports True and the setter does nothing.
	''' </summary>
	Public Property Visible() As Boolean									' Lesen / Schreiben
		Set (value As Boolean)
			If m_attribObj IsNot Nothing Then
				m_attribObj.Visible = value
			End If
		End Set
		Get
			Dim fcode As Boolean = True
			If m_attribObj IsNot Nothing Then
				fcode = m_attribObj.Visible
			End If
			Return fcode
		End Get
	End Property

	Public Property AttributeObj() As Autodesk.AutoCAD.Interop.Common.AcadAttribute				' Lesen / Schreiben
		Set(value As Autodesk.AutoCAD.Interop.Common.AcadAttribute)
			m_attribObj = value
		End Set
		Get
			Return m_attribObj
		End Get
	End Property

	Public Property ParentRef() As String   									            ' Lesen / Schreiben
		Set(value As String)
			m_parentRef = value
		End Set
		Get
			Return m_parentRef
		End Get
	End Property

	Public Property ViewportRef() As String   				                                ' Lesen / Schreiben
		Set(value As String)
			m_viewportRef = value
		End Set
		Get
			Return m_viewportRef
		End Get
	End Property

	''' <summary>
	''' Writes go through VbSetLayer, while reads come straight from the attribute's Layer.
	''' </summary>
	Public Property Layer() As String						' Lesen / Schreiben
		Set (value As String)
			If m_attribObj IsNot Nothing Then
				Call VbSetLayer(value,m_attribObj)
			End If
		End Set
		Get
			Dim name As String = String.Empty
			If m_attribObj IsNot Nothing Then
				name = m_attribObj.Layer
			End If
			Return name
		End Get
	End Property



	Public Property TextString() As String						' Lesen / Schreiben
		Set (value As String)
			If m_attribObj IsNot Nothing Then
				m_attribObj.TextString = value
			End If
		End Set
		Get
			Dim name As String = String.Empty
			If m_attribObj IsNot Nothing Then
				name = m_attribObj.TextString
			End If
			Return name
		End Get
	End Property


	Public Property TagString() As String						' Lesen / Schreiben
		Set (value As String)
			If m_attribObj IsNot Nothing Then
				m_attribObj.TagString = value
			End If
		End Set
		Get
			Dim name As String = String.Empty
			If m_attribObj IsNot Nothing Then
				name = m_attribObj.TagString
			End If
			Return name
		End Get
	End Property


	Public Property PromptString() As String				' Lesen / Schreiben
		Set (value As String)
			If m_attribObj IsNot Nothing Then
				m_attribObj.PromptString = value
			End If
		End Set
		Get
			Dim name As String = String.Empty
			If m_attribObj IsNot Nothing Then
				name = m_attribObj.PromptString
			End If
			Return name
		End Get
	End Property


	Public Property Height() As Double    				  	 	' Lesen / Schreiben
		Set (value As Double)
			If m_attribObj IsNot Nothing Then
				m_attribObj.Height = value
			End If
		End Set
		Get
			Dim dref As Double = 0
			If m_attribObj IsNot Nothing Then
				dref = m_attribObj.Height
			End If
			Return dref
		End Get
	End Property


	Public Property StyleName() As String						' Lesen / Schreiben
		Set (value As String)
			If m_attribObj IsNot Nothing Then
				Call VbSetTextStyle(value,m_attribObj)
			End If
		End Set
		Get
			Dim name As String = String.Empty
			If m_attribObj IsNot Nothing Then
				name = m_attribObj.StyleName
			End If
			Return name
		End Get
	End Property


	Public Property LegendenItemType() As String	   			' Lesen / Schreiben
		Set (value As String)
			m_legItemType = value
		End Set
		Get
			Return m_legItemType
		End Get
	End Property


	''' <summary>
	''' The setter writes InsertionPoint for left-aligned text and TextAlignmentPoint for every
	''' other alignment, the point that alignment anchors. The getter always returns InsertionPoint,
	''' and Nothing while no attribute is held.
	''' </summary>
	Public Property InsertPoint() As Double()      										' Lesen / Schreiben.
		Set (value As Double())
			If m_attribObj IsNot Nothing Then
				If m_attribObj.Alignment = Autodesk.AutoCAD.Interop.Common.AcAlignment.acAlignmentLeft Then
					m_attribObj.InsertionPoint = value
				Else
					m_attribObj.TextAlignmentPoint = value
				End If
			End If
		End Set
		Get
			Dim pTmp() As Double = Nothing
			If m_attribObj IsNot Nothing Then
				pTmp = m_attribObj.InsertionPoint
			End If
			Return pTmp
		End Get
	End Property

	''' <summary>
	''' The getter has no Nothing check. The setter delegates to SetTextAlignment, which keeps the
	''' anchor in place, and turns its True failure result into an InvalidOperationException. With
	''' no attribute held, SetTextAlignment returns False and nothing is set.
	''' </summary>
	Public Property Alignment() as Autodesk.AutoCAD.Interop.Common.AcAlignment 							' Lesen / Schreiben
		Get
			Return m_attribObj.Alignment
		End Get
		Set(value As Autodesk.AutoCAD.Interop.Common.AcAlignment)
			If SetTextAlignment(value) Then Throw New InvalidOperationException("Alignment could not be set.")
		End Set
	End Property

	''' <summary>
	''' This and the following Mode properties map directly to the attribute's mode flags with no
	''' Nothing check, so they throw when no attribute is held.
	''' </summary>
	Public Property ModeVerify() As Boolean									' Lesen / Schreiben
		Get
			Return m_attribObj.Verify
		End Get
		Set(value As Boolean)
			m_attribObj.Verify = value
		End Set
	End Property

	Public Property ModeMText() As Boolean									' Lesen / Schreiben
		Get
			Return m_attribObj.MTextAttribute
			End Get
		Set(value As Boolean)
			m_attribObj.MTextAttribute = value
		End Set
	End Property

	Public Property ModeConstant() As Boolean									' Lesen / Schreiben
		Get
			Return m_attribObj.Constant
		End Get
		Set(value As Boolean)
			m_attribObj.Constant = value
		End Set
	End Property

	Public Property ModePreset() As Boolean									' Lesen / Schreiben
		Get
			Return m_attribObj.Preset
		End Get
		Set(value As Boolean)
			m_attribObj.Preset = value
		End Set
	End Property

	Public Property ModeLockPosition() As Boolean									' Lesen / Schreiben
		Get
			Return m_attribObj.LockPosition
		End Get
		Set(value As Boolean)
			m_attribObj.LockPosition = value
		End Set
	End Property

	Public Property ModeInvisible() As Boolean									' Lesen / Schreiben
		Get
			Return m_attribObj.Invisible
		End Get
		Set(value As Boolean)
			m_attribObj.Invisible = value
		End Set
	End Property


	Public Property LegendenContext() As Integer								' Lesen / Schreiben
		Set (value As Integer)
			m_legContext = value
		End Set
		Get
			Return m_legContext
		End Get
	End Property

	Public Property LegendenLayout() As Integer									' Lesen / Schreiben
		Set (value As Integer)
			 m_legLayout = value
		End Set
		Get
			Return m_legLayout
		End Get
	End Property

	Public Property LegendenItem() As Integer									' Lesen / Schreiben
		Set (value As Integer)
			 m_legItem = value
		End Set
		Get
			Return m_legItem
		End Get
	End Property

	Public Property Rotation() as Double									' Lesen / Schreiben
		Set (value As Double)
			If m_attribObj IsNot Nothing Then
				m_attribObj.Rotation = value
			End If
		End Set
		Get
			Dim dref As Double = 0
			If m_attribObj IsNot Nothing Then
				dref = m_attribObj.Rotation
			End If
			Return dref
		End Get
	End Property

	Public Property MTextBoundaryWidth() As Double    				  	 	' Lesen / Schreiben
		Set (value As Double)
			If m_attribObj IsNot Nothing Then
				m_attribObj.MTextBoundaryWidth = value
			End If
		End Set
		Get
			Dim dref As Double = 0
			If m_attribObj IsNot Nothing Then
				dref = m_attribObj.MTextBoundaryWidth
			End If
			Return dref
		End Get
	End Property

	#End Region 'Properties

	#Region "Methoden"

	#Region "CAD Functions"
	  ''' <summary>
	  ''' Passes -1 as insertAlignment, so the attribute is created directly at insertPoint with its
	  ''' default alignment and is never moved.
	  ''' </summary>
	  Public Function AddAttribute(ByVal attTag As String, ByVal attValue As String, ByVal attPrompt As String, ByVal insertPoint As CKoordinate, ByVal modelSpace As Boolean, ByVal attMultiText As Boolean, ByVal attHeight As Double) As Boolean
		  Return AddAttribute(attTag,attValue,attPrompt,insertPoint,-1,modelSpace,attMultiText,attHeight)
	  End function
		 
	 ''' <summary>
	 ''' Returns False on success and True if any step throws. m_attribObj may already hold the new
	 ''' attribute when a later step fails.
	 ''' </summary>
	 Public Function AddAttribute(ByVal attTag As String, ByVal attValue As String, ByVal attPrompt As String, ByVal insertPoint As CKoordinate, ByVal insertAlignment As Integer, ByVal modelSpace As Boolean, ByVal attMultiText As Boolean, ByVal attHeight As Double) As Boolean
 		Dim fcode As Boolean = False
		Try
			' A value of 12 is handled like -1, so no alignment is set and no move is applied.
			If insertAlignment = 12 Then insertAlignment = -1
			Dim mode As Autodesk.AutoCAD.Interop.Common.AcAttributeMode = Autodesk.AutoCAD.Interop.Common.AcAttributeMode.acAttributeModeNormal
			If attMultiText Then
				mode = Autodesk.AutoCAD.Interop.Common.AcAttributeMode.acAttributeModeMultipleLine
			End if
			Dim insP As Object = insertPoint.Point
			' When an alignment is requested, the attribute is first created at the origin and
			' only moved to insertPoint after its alignment is set and its extents are measured.
			If insertAlignment > -1 Then insP = {0.0, 0.0, 0.0} 
			If modelSpace then
				m_attribObj = AcadDoc.ModelSpace.AddAttribute(attHeight, mode,attPrompt, insP, attTag, attValue)
			Else
				m_attribObj = AcadDoc.PaperSpace.AddAttribute(attHeight, mode,attPrompt, insP, attTag, attValue)
			End if
			If insertAlignment > -1 Then
				m_attribObj.Alignment = CType(insertAlignment,Autodesk.AutoCAD.Interop.Common.AcAlignment)
				' The extents are measured after the alignment is applied, so the point chosen
				' below matches where the text now sits.
				Dim bound As CKoordinaten = VbGetBoundingData(m_attribObj.Handle)
				Dim newpos As CKoordinate = Nothing
				' Picks the bounding-box point that the alignment names: top cases use
				' KoordinateB.Y, bottom cases KoordinateA.Y, left cases KoordinateA.X and right
				' cases KoordinateB.X. For example, with A=(0,0), B=(10,2.5) and TopLeft, newpos
				' is (0,2.5). Moving it to an insertPoint of (100,50) shifts the text by
				' (100,47.5).
				Select Case insertAlignment
					Case Autodesk.AutoCAD.Interop.Common.AcAlignment.acAlignmentTopLeft
						newpos = new CKoordinate(bound.KoordinateA.X,bound.KoordinateB.Y)
					Case Autodesk.AutoCAD.Interop.Common.AcAlignment.acAlignmentTopCenter
						newpos = new CKoordinate(bound.MidPointX,bound.KoordinateB.Y)
					Case Autodesk.AutoCAD.Interop.Common.AcAlignment.acAlignmentTopRight
						newpos = new CKoordinate(bound.KoordinateB.X,bound.KoordinateB.Y)
					Case Autodesk.AutoCAD.Interop.Common.AcAlignment.acAlignmentMiddleLeft
						newpos = new CKoordinate(bound.KoordinateA.X,bound.MidPointY)
					Case Autodesk.AutoCAD.Interop.Common.AcAlignment.acAlignmentMiddleCenter
						newpos = new CKoordinate(bound.MidPointX,bound.MidPointY)
					Case Autodesk.AutoCAD.Interop.Common.AcAlignment.acAlignmentMiddleRight
						newpos = new CKoordinate(bound.KoordinateB.X,bound.MidPointY)
					Case Autodesk.AutoCAD.Interop.Common.AcAlignment.acAlignmentBottomLeft
						newpos =new CKoordinate(bound.KoordinateA.X,bound.KoordinateA.Y)
					Case Autodesk.AutoCAD.Interop.Common.AcAlignment.acAlignmentBottomCenter
						newpos = new CKoordinate(bound.MidPointX,bound.KoordinateA.Y)
					Case Autodesk.AutoCAD.Interop.Common.AcAlignment.acAlignmentBottomRight
						newpos = new CKoordinate(bound.KoordinateB.X,bound.KoordinateA.Y)
					' Alignments without a matching box point fall back to the attribute's own
					' anchor: InsertionPoint for acAlignmentLeft and TextAlignmentPoint for every
					' other one.
					Case Else
						Dim anchor() As Double = m_attribObj.TextAlignmentPoint
						If insertAlignment = Autodesk.AutoCAD.Interop.Common.AcAlignment.acAlignmentLeft Then anchor = m_attribObj.InsertionPoint
						newpos = new CKoordinate(anchor(0),anchor(1))
				End Select
				' Move translates by the vector from newpos to insertPoint, so the chosen point
				' lands exactly on insertPoint whatever the text size.
				m_attribObj.Move(newpos.Point, insertPoint.Point)
			End if
		Catch ex As Exception
			fcode = True
		End Try
		Return fcode
	End Function

	''' <summary>
	''' Unlike the other overloads, this one also sets layer and rotation, and it places the text by
	''' writing its alignment point instead of measuring its extents.
	''' </summary>
	Public Function AddAttribute(ByVal attTag As String, ByVal attValue As String, ByVal attPrompt As String, ByVal insertPoint As CKoordinate, ByVal modelSpace As Boolean, ByVal attLayer As String, ByVal attMultiText As Boolean, ByVal attHeight As Double, ByVal attRotation As Double, ByVal attAligment As Autodesk.AutoCAD.Interop.Common.AcAlignment) As Boolean
		Dim fcode As Boolean = False
		Try
			Dim mode As Autodesk.AutoCAD.Interop.Common.AcAttributeMode = Autodesk.AutoCAD.Interop.Common.AcAttributeMode.acAttributeModeNormal
               If attMultiText Then
                   mode = Autodesk.AutoCAD.Interop.Common.AcAttributeMode.acAttributeModeMultipleLine
               End If

               If modelSpace Then
                m_attribObj 				= AcadDoc.ModelSpace.AddAttribute( attHeight, mode,attPrompt, insertPoint.Point, attTag, attValue)
  	            Else
                m_attribObj 				= AcadDoc.PaperSpace.AddAttribute( attHeight, mode,attPrompt, insertPoint.Point, attTag, attValue)
               End If
			VbSetLayer(attLayer, m_attribObj)
			m_attribObj.Rotation		= attRotation
			' Alignment is set before TextAlignmentPoint, so the point written next is taken as
			' the anchor of the new alignment rather than of the default left alignment.
			m_attribObj.Alignment		= attAligment
               m_attribObj.TextAlignmentPoint = insertPoint.Point
			
		Catch ex As Exception
			fcode 			= True
		End Try
		Return fcode
	End Function

	''' <summary>
	''' With no attribute held, nothing is deleted and False is returned. After a delete,
	''' m_attribObj still refers to the erased object.
	''' </summary>
	Public Function DeleteAttribute() As Boolean
		Dim fcode As Boolean
		Try
			If m_attribObj IsNot Nothing Then
	  			m_attribObj.Delete()
	  		End If
			fcode = False
		Catch ex As Exception
			fcode = True
		End Try
		Return fcode
	End Function	'DeleteAttribute

	''' <summary>
	''' Changing the alignment alone would shift the text. Reading the current anchor first
	''' (InsertionPoint when left-aligned, else TextAlignmentPoint) and writing it back as the
	''' new alignment's anchor keeps that anchor fixed while the text reflows around it.
	''' </summary>
	Public Function SetTextAlignment(ByVal textAlignment As Autodesk.AutoCAD.Interop.Common.AcAlignment) As Boolean
		' fcode starts as False, so both a Nothing attribute and a completed change report
		' success, and only an exception returns True.
		Dim fcode As Boolean
		Try
			If m_attribObj IsNot Nothing Then
 					Dim pos As Object = m_attribObj.TextAlignmentPoint
				If m_attribObj.Alignment = Autodesk.AutoCAD.Interop.Common.AcAlignment.acAlignmentLeft Then pos = m_attribObj.InsertionPoint
				m_attribObj.Alignment	= textAlignment
				If textAlignment = Autodesk.AutoCAD.Interop.Common.AcAlignment.acAlignmentLeft Then m_attribObj.InsertionPoint = pos Else m_attribObj.TextAlignmentPoint	= pos
			End If
		Catch ex As Exception
			fcode = True
		End Try
		Return fcode
	End Function

	''' <summary>
	''' Adds a text style of the given name to the TextStyles collection of AcadDoc. It does not
	''' touch the wrapped attribute and returns True only if Add throws.
	''' </summary>
	Public Function AddTextstyle(ByVal styleName As String) As Boolean
		Dim fcode As Boolean = False
		Try
			AcadDoc.TextStyles.Add(styleName)

		Catch ex As Exception
			fcode = True
		End Try

		Return fcode
	End Function

	#End Region 'CAD Functions

	#End Region 'Methoden

End Class
