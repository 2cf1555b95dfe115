''' <summary>
''' Splash form that does all model loading inside its Load handler, opens the main form, then hides
''' itself once first shown.
''' </summary>
Friend Class frmFirst
	Inherits System.Windows.Forms.Form

    Public blnAbout As Boolean

    ''' <summary>
    ''' Returns the text before the first Chr(0), e.g. "ab" &amp; Chr(0) &amp; "x" gives "ab"; with
    ''' no Chr(0) it returns "".
    ''' </summary>
    Private Function Cstr2Bstr(ByRef sBuf As String) As String
        Dim sStr As String
        Dim i As Integer
        sStr = ""
        i = InStr(1, sBuf, Chr(0))
        If i > 0 Then
            sStr = Strings.Left(sBuf, i - 1)
        End If
        Cstr2Bstr = sStr
    End Function

    Public Sub ChangeSepDec(ByRef Nouveau As String)
        ' The number and currency decimal separators are both set to the same string.
        SetLocaleInfo(0, LOCALE_SDECIMAL, Nouveau)
        SetLocaleInfo(0, LOCALE_SMONDECIMALSEP, Nouveau)
    End Sub

	Public Sub frmFirst_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ForceDotForCurrentApplication()

        hbwait(1000)


        bInitialization = True

        Dim sDecimalSeparator As String

        lblVersionSatorb.Text = sVersionSatorb   'first screen

        ' Show and Refresh paint the splash and version now, since the loading below blocks the
        ' message loop until Load returns.
        Me.Show()
        Me.Refresh()

        Me.Activate()

        'Ask with DecimalSeparator used
        DecimalSeparator = "."
        sDecimalSeparator = ""
        ' The system separator is read before ChangeSepDec overwrites it with "."; on failure
        ' DecimalSeparator stays ".".
        If 0 <> GetLocaleInfo(GetSystemDefaultLCID(), LOCALE_SDECIMAL, sDecimalSeparator, 4) Then
            DecimalSeparator = Cstr2Bstr(sDecimalSeparator)
        End If

        'Change separators Decimal
        Call ChangeSepDec(".")

        hbwait(1000)

        IsAtmoLossesLoaded = False


        ' The bar keeps its default range of 0 to 100, so 5 and 10 are percentages.
        Call ShowProgress(CShort(5))

        ' Antennas must load before accessories, because only LoadAntennaModels resets Meshes and
        ' LowMeshes and accessories are added to the same collections.
        Call LoadModelData()

        intSelectedSat = -1
        intSelectedSta = -1
        intSelectedCons = -1
        intSelectedLink = -1

        Call ShowProgress(CShort(10))

        Me.Refresh()

        bInitialization = True
        frmMain.LoadAttSphere()
        frmMain.gl_initialize()
        frmMain.Show()

    End Sub
    Public Sub loadSatelliteModels()

        'UPGRADE_WARNING: MSXML.DOMDocument was upgraded to System.Xml.XmlDocument and has a new behavior.
        Dim xmlDocument As System.Xml.XmlDocument
        'UPGRADE_WARNING: MSXML.IXMLDOMElement was upgraded to System.Xml.XmlElement and has a new behavior.
        Dim xmlElementList As System.Xml.XmlElement
        'UPGRADE_WARNING: MSXML.IXMLDOMElement was upgraded to System.Xml.XmlElement and has a new behavior.
        Dim xmlElement As System.Xml.XmlElement
        Dim model As CSatelliteModel
        Dim sFile As String
        Dim i, j As Short

        'Erase all models
        basSatellite.Models = New Collection

        'Erase all textures numbers
        TextureNumbers = New Collection

        'Create a new instance of the XML document
        xmlDocument = New System.Xml.XmlDocument

        'Load the satellite model description file
        sFile = My.Application.Info.DirectoryPath & "\data\satellite_models.xml"

        ' A missing file raises an error here, so no models from this file are loaded and the
        ' caller must handle it.
        If Not FileExists(sFile) Then
            Err.Raise(vbObjectError + 513, "loadSatelliteModels", "The model XML file does not exist: " & sFile)
        End If

        xmlDocument.Load((sFile))

        'Get the document element tag: "models"
        xmlElementList = xmlDocument.DocumentElement

        'Get the number of "model" tags
        j = xmlElementList.ChildNodes.Count

        'Read the model XML tags and prepare objects
        For i = 0 To j - 1
            model = New CSatelliteModel
            ' Every child of the root must be an element; a comment node there fails the cast to
            ' XmlElement.
            xmlElement = xmlElementList.ChildNodes.Item(i)
            'load model information
            model.Load(xmlElement)

            ' Models are keyed by name, so two model tags with the same name raise a duplicate key
            ' error.
            basSatellite.Models.Add(model, model.name)
        Next

    End Sub
    Public Sub LoadAntennaModels()

        'UPGRADE_WARNING: MSXML.DOMDocument was upgraded to System.Xml.XmlDocument and has a new behavior.
        Dim xmlDocument As System.Xml.XmlDocument
        'UPGRADE_WARNING: MSXML.IXMLDOMElement was upgraded to System.Xml.XmlElement and has a new behavior.
        Dim xmlElementList As System.Xml.XmlElement
        'UPGRADE_WARNING: MSXML.IXMLDOMElement was upgraded to System.Xml.XmlElement and has a new behavior.
        Dim xmlElement As System.Xml.XmlElement
        Dim mesh As CMesh
        Dim sFile As String
        Dim i, j As Short
        Dim x As Integer
        Dim sHighDetail As String
        Dim sLowDetail As String
        Dim sName As String
        Dim sExistingAttributes As Short
        Dim bLowDetailAttribute As Boolean

        sHighDetail = ""
        sLowDetail = ""
        sName = ""

        'Erase all models and their bitmaps
        Meshes = New Collection
        LowMeshes = New Collection

        'Create a new instance of the XML document
        xmlDocument = New System.Xml.XmlDocument

        'Load the antenna_models description file
        sFile = My.Application.Info.DirectoryPath & "\data\antenna_models.xml"

        If Not FileExists(sFile) Then
            Err.Raise(vbObjectError + 513, "LoadAntennaModels", "The model XML file does not exist: " & sFile)
        End If

        xmlDocument.Load(sFile)

        'Get the document element tag: "models"
        xmlElementList = xmlDocument.DocumentElement()

        'Get the number of "model" tags
        j = xmlElementList.ChildNodes.Count()

        'Read the model XML tags and prepare objects
        For i = 0 To j - 1
            xmlElement = xmlElementList.ChildNodes.Item(i)

            sExistingAttributes = 0
            bLowDetailAttribute = False
            'Read the tag's attributes
            If xmlElement.HasAttribute("name") Then
                sName = xmlElement.GetAttribute("name")
                sExistingAttributes = sExistingAttributes Or &H1S
            End If
            If xmlElement.HasAttribute("file_highdetail") Then
                sHighDetail = xmlElement.GetAttribute("file_highdetail")
                sExistingAttributes = sExistingAttributes Or &H2S
            End If

            ' GetAttribute gives an empty string for a missing attribute, so the low detail
            ' attribute is detected by scanning attribute names.
            For x = 0 To xmlElement.Attributes.Count - 1
                If xmlElement.Attributes(x).Name = "file_lowdetail" Then
                    bLowDetailAttribute = True
                End If
            Next
            If bLowDetailAttribute Then
                sLowDetail = xmlElement.GetAttribute("file_lowdetail")
            End If

            ' Bit 1 is the name and bit 2 the high detail file, so 3 means both were found.
            If sExistingAttributes <> 3S Then
                Err.Raise(vbObjectError + 513, "LoadModelData", "antenna tag attribute(s) missing in file: " & sFile)
            End If

            'Read high detail model
            mesh = New CMesh
            ' Mesh file names in the XML are relative to the data\meshes folder under the
            ' application directory.
            mesh.ReadFile(My.Application.Info.DirectoryPath & "\data\meshes\" & sHighDetail, False, True)

            Meshes.Add(mesh, sName)
            'read low detail model
            If bLowDetailAttribute = False Then
                ' Without a low detail file the same CMesh instance goes into both collections, so
                ' a change to one mesh shows in both.
                LowMeshes.Add(mesh, sName)
            Else
                mesh = New CMesh
                mesh.ReadFile(My.Application.Info.DirectoryPath & "\data\meshes\" & sLowDetail, False, True)
                LowMeshes.Add(mesh, sName)
            End If
        Next

    End Sub
    Public Sub LoadAccessoryModels()

        'UPGRADE_WARNING: MSXML.DOMDocument was upgraded to System.Xml.XmlDocument and has a new behavior.
        Dim xmlDocument As System.Xml.XmlDocument
        'UPGRADE_WARNING: MSXML.IXMLDOMElement was upgraded to System.Xml.XmlElement and has a new behavior.
        Dim xmlElementList As System.Xml.XmlElement
        'UPGRADE_WARNING: MSXML.IXMLDOMElement was upgraded to System.Xml.XmlElement and has a new behavior.
        Dim xmlElement As System.Xml.XmlElement
        Dim mesh As CMesh
        Dim sFile As String
        Dim i As Short
        Dim x As Integer
        Dim sHighDetail, sLowDetail, sName As String
        Dim sExistingAttributes As Short
        Dim bLowDetailAttribute As Boolean

        sHighDetail = ""
        sLowDetail = ""
        sName = ""

        'Create a new instance of the XML document
        xmlDocument = New System.Xml.XmlDocument

        'Load the accessory description file
        sFile = My.Application.Info.DirectoryPath & "\data\accessory_models.xml"

        If Not FileExists(sFile) Then
            Err.Raise(vbObjectError + 513, "LoadAccessoryModels", "The model XML file does not exist: " & sFile)
        End If

        xmlDocument.Load(sFile)

        'Get the document element tag: "models"
        xmlElementList = xmlDocument.DocumentElement()

        'Get the number of "model" tags
        AccessoriesCount = xmlElementList.ChildNodes.Count()
        ' Names is sized from the child count, so an empty root gives an empty array and the loop
        ' does not run.
        ReDim Names(AccessoriesCount - 1)

        'Read the model XML tags and prepare objects
        For i = 0 To AccessoriesCount - 1
            xmlElement = xmlElementList.ChildNodes.Item(i)

            sExistingAttributes = 0
            bLowDetailAttribute = False

            'Read the tag's attributes
            If xmlElement.HasAttribute("name") Then
                sName = xmlElement.GetAttribute("name")
                Names(i).name = sName
                sExistingAttributes = sExistingAttributes Or &H1S
            End If
            If xmlElement.HasAttribute("file_highdetail") Then
                sHighDetail = xmlElement.GetAttribute("file_highdetail")
                sExistingAttributes = sExistingAttributes Or &H2S
            End If
            For x = 0 To xmlElement.Attributes.Count - 1
                If xmlElement.Attributes(x).Name = "file_lowdetail" Then
                    bLowDetailAttribute = True
                End If
            Next
            If bLowDetailAttribute Then
                sLowDetail = xmlElement.GetAttribute("file_lowdetail")
            End If
            If xmlElement.HasAttribute("selectable") Then
                ' CBool accepts "True"/"False" in any case or a numeric string such as "0"; any
                ' other text throws InvalidCastException.
                Names(i).selectable = CBool(xmlElement.GetAttribute("selectable"))
                sExistingAttributes = sExistingAttributes Or &H4S
            End If

            ' Bits 1, 2 and 4 are name, high detail file and selectable, so all three give 7.
            If sExistingAttributes <> 7S Then
                Err.Raise(vbObjectError + 513, "LoadModelData", "accessory tag attribute(s) missing in file: " & sFile)
            End If

            'Read high detail model
            mesh = New CMesh
            mesh.ReadFile(My.Application.Info.DirectoryPath & "\data\meshes\" & sHighDetail, False, True)

            ' Accessory meshes share the antenna collections, so an accessory name equal to an
            ' antenna name makes Collection.Add raise a duplicate key error.
            Meshes.Add(mesh, sName)
            'read low detail model
            If bLowDetailAttribute = False Then
                LowMeshes.Add(mesh, sName)
            Else
                mesh = New CMesh
                mesh.ReadFile(My.Application.Info.DirectoryPath & "\data\meshes\" & sLowDetail, False, True)
                LowMeshes.Add(mesh, sName)
            End If
        Next

    End Sub
    Public Sub LoadModelData()
        Call loadSatelliteModels()
        Call LoadAntennaModels()
        Call LoadAccessoryModels()
    End Sub

    ''' <summary>
    ''' A value outside the bar's Minimum to Maximum range throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub ShowProgress(ByRef i As Short)
        Me.ProgressBar.Value = i
    End Sub

	Private Sub frmFirst_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Shown fires after Load returns, so the splash hides only after the main form has been
        ' shown.
        Me.Visible = False
    End Sub
End Class
