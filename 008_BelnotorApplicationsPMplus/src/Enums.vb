''' <summary>
''' Kinds of value checked by basValidating.
''' </summary>
Public Enum ProductValidateTypeEnum
    Dice
    [Short]
    Int
    [Long]
    [String]
    Directory
    File
End Enum

''' <summary>
''' Paper orientation as CLayout.Plotrotation gives it; also the image index in imgAligList.
''' </summary>
Public Enum eCadPageRotate
    Portrait = 0
    Landscape = 1
End Enum

''' <summary>
''' Answers of the layout question (Ja=1, Nein=2, Cancel=3) and the wizard button value of "Weiter" (1).
''' </summary>
Public Enum eUserdialog
    Ja = 1
    Nein = 2
    Cancel = 3
    UserWeiter = 1
End Enum

''' <summary>
''' Action states of the map wizard (CMapWizard.SetActionState): the template chosen enables page 3.
''' </summary>
Public Enum MapActions
    Vorlage_ausgewählt = 2
End Enum

''' <summary>
''' WizardpageControl.ButtonValue: 1 after Weiter (Fertigstellen), 0 after Abbrechen, -1 after Zurück.
''' </summary>
Public Enum PageButtons
    Zurueck = -1
    Abbrechen = 0
    Weiter = 1
End Enum

''' <summary>
''' Pages of the layout wizard before its end page (CLayoutWizard.InitWizardObjects): block, blocks, attributes.
''' </summary>
Public Enum LayoutWizardPage
    Block = 6
    Bloecke = 7
    Attribute = 8
End Enum

''' <summary>
''' WizardBase.FormReturnValue of a page left forward with its values kept.
''' </summary>
Public Enum FormButtons
    SaveButton = 1
End Enum

''' <summary>
''' Navigator items of the layout wizard (page numbers, see CLayoutWizard.InitWizardObjects): the
''' title-block attribute page, and the range from the layout objects to the end page that needs a layout.
''' </summary>
Public Enum eCADEditorType
    InsertLayout = 3
    InsertStempel = 8
    DeleteLayout = 9
End Enum
