' Holds the screen layout for five display elements, two text controls and three picture boxes,
' and moves it to and from an XML file in the application startup folder. ReadConfigInfo loads the
' file into a DataSet, takes the first row of each element's table, converts left, top, height and
' width with CInt, and stamps LastRead. SaveConfigInfo writes the same shape back through
' WritePicture and WriteText, one child element per display element. Both methods dereference the
' five controls, so they rely on the constructor having created them.
Option Strict On

Imports System.IO
Imports System.Drawing.Image
Imports System.Xml

Imports System.Security
Imports System.Security.Permissions
Imports System.Security.Principal

Namespace AuctionToteBoard
	''' <summary>
	''' The Class represents the application configuration information.
	''' </summary>
	Public Class ConfigurationInfo

#Region "Private Constants"

		''' <summary>
		''' Both reading and saving join this name to Application.StartupPath, so the file always
		''' sits beside the executable.
		''' </summary>
		Private Const DEFAULT_FILENAME As String = "ToteConfig.xml"

#End Region

#Region "Class-Level Variables"

		''' <summary>Members Enumeration</summary>
#Region " Members"
		''' <summary>
		''' The names match the five control properties and the XML element names, listed
		''' alphabetically, with default values 0 to 4.
		''' </summary>
		Public Enum Members
			AuctionDate
			AuctionInfo
			ChatDashboard
			CoverImage
			DecisionDashboard
		End Enum
#End Region

		Private _fileName As String
		''' <summary>
		''' Set only by ReadConfigInfo, and then to Today, which carries no time of day.
		''' </summary>
		Private _lastRead As Date

#End Region

#Region "Property Accessors"

		''' <summary>
		''' Get / Set the Configuration Last Read Date
		''' </summary>
		Public Property LastRead() As Date
			Get
				Return Me._lastRead
			End Get
			Set(ByVal Value As Date)
				Me._lastRead = Value
			End Set
		End Property

#Region " Private Property Accessor"
		Private _autoReset As Boolean
		Public Property AutoReset() As Boolean
			Get
				Return Me._autoReset
			End Get
			Set(ByVal Value As Boolean)
				Me._autoReset = Value
			End Set
		End Property

		' Milliseconds Type of Time
		Private _msType As Boolean
		Public Property MillisecondType() As Boolean
			Get
				Return Me._msType
			End Get
			Set(ByVal Value As Boolean)
				Me._msType = Value
			End Set
		End Property

		' Gets/Sets the system auction date
		Private _auctionDate As DynamicControls.TextControl
		Public Property AuctionDate() As DynamicControls.TextControl
			Get
				Return Me._auctionDate
			End Get
			Set(ByVal Value As DynamicControls.TextControl)
				Me._auctionDate = Value
			End Set
		End Property

		' Gets/Sets the auction information
		Private _auctionInfo As DynamicControls.TextControl
		Public Property AuctionInfo() As DynamicControls.TextControl
			Get
				Return Me._auctionInfo
			End Get
			Set(ByVal Value As DynamicControls.TextControl)
				Me._auctionInfo = Value
			End Set
		End Property

		' Gets/Sets the chat dashboard information
		Private _chatDashboard As DynamicControls.PictureBoxExt
		Public Property ChatDashboard() As DynamicControls.PictureBoxExt
			Get
				Return Me._chatDashboard
			End Get
			Set(ByVal Value As DynamicControls.PictureBoxExt)
				Me._chatDashboard = Value
			End Set
		End Property

		' Gets/Sets the cover image information
		Private _coverImage As DynamicControls.PictureBoxExt
		Public Property CoverImage() As DynamicControls.PictureBoxExt
			Get
				Return Me._coverImage
			End Get
			Set(ByVal Value As DynamicControls.PictureBoxExt)
				Me._coverImage = Value
			End Set
		End Property

		' Gets/Sets the special offer dashboard information
		Private _decisionDashboard As DynamicControls.PictureBoxExt
		Public Property DecisionDashboard() As DynamicControls.PictureBoxExt
			Get
				Return Me._decisionDashboard
			End Get
			Set(ByVal Value As DynamicControls.PictureBoxExt)
				Me._decisionDashboard = Value
			End Set
		End Property

#End Region

#Region "Constructors"
		''' <summary>The default constructor used to Initialize the Class-Level variables</summary>
		Public Sub New()

			' Creating every control here lets ReadConfigInfo and the writers set and read their
			' members without null checks.
			Me._auctionDate = New DynamicControls.TextControl
			Me._auctionInfo = New DynamicControls.TextControl
			Me._chatDashboard = New DynamicControls.PictureBoxExt
			Me._coverImage = New DynamicControls.PictureBoxExt
			Me._decisionDashboard = New DynamicControls.PictureBoxExt

			Me._fileName = DEFAULT_FILENAME
		End Sub
#End Region

#End Region

#Region "Public Methods"

		''' <summary>
		''' Read the Configuration File and populate the Class Object
		''' </summary>
		Public Sub ReadConfigInfo()
			' ReadXml infers one table per element that has child elements, so coverImage becomes
			' a table with columns left, top, height and width.
			Dim configDataSet As New DataSet()

			configDataSet.ReadXml(Application.StartupPath & "\" & DEFAULT_FILENAME)

			' Only row 0 of each table is used. A missing table, no rows or a non-numeric value
			' throws partway through, leaving the fields already assigned changed. For example,
			' the text "120" from a left element converts to 120.
			Me._coverImage.Location.X = CInt(configDataSet.Tables("coverImage").Rows(0).Item("left"))
			Me._coverImage.Location.Y = CInt(configDataSet.Tables("coverImage").Rows(0).Item("top"))
			Me._coverImage.SizeHeight = CInt(configDataSet.Tables("coverImage").Rows(0).Item("height"))
			Me._coverImage.SizeWidth = CInt(configDataSet.Tables("coverImage").Rows(0).Item("width"))
			Me._decisionDashboard.Location.X = CInt(configDataSet.Tables("decisionDashboard").Rows(0).Item("left"))
			Me._decisionDashboard.Location.Y = CInt(configDataSet.Tables("decisionDashboard").Rows(0).Item("top"))
			Me._decisionDashboard.SizeHeight = CInt(configDataSet.Tables("decisionDashboard").Rows(0).Item("height"))
			Me._decisionDashboard.SizeWidth = CInt(configDataSet.Tables("decisionDashboard").Rows(0).Item("width"))
			Me._chatDashboard.Location.X = CInt(configDataSet.Tables("chatDashboard").Rows(0).Item("left"))
			Me._chatDashboard.Location.Y = CInt(configDataSet.Tables("chatDashboard").Rows(0).Item("top"))
			Me._chatDashboard.SizeHeight = CInt(configDataSet.Tables("chatDashboard").Rows(0).Item("height"))
			Me._chatDashboard.SizeWidth = CInt(configDataSet.Tables("chatDashboard").Rows(0).Item("width"))
			' Text controls carry only a position, so just left and top are read for them.
			Me._auctionInfo.Location.X = CInt(configDataSet.Tables("auctionInfo").Rows(0).Item("left"))
			Me._auctionInfo.Location.Y = CInt(configDataSet.Tables("auctionInfo").Rows(0).Item("top"))
			Me._auctionDate.Location.X = CInt(configDataSet.Tables("auctionDate").Rows(0).Item("left"))
			Me._auctionDate.Location.Y = CInt(configDataSet.Tables("auctionDate").Rows(0).Item("top"))

			' Reached only after every field has loaded, so a throw above leaves LastRead as it
			' was.
			Me.lastRead = Today ' Set the LastRead property to Todays Date

		End Sub

		''' <summary>
		''' Saves a Configuration File from an Existing Configuration Object
		''' </summary>
		''' <param name="_appConfig">The Configuration Object Class</param>
		Public Sub SaveConfigInfo(ByVal _appConfig As ConfigurationInfo)

			' Written in the shape that ReadConfigInfo reads back.
			Using writer As XmlWriter = XmlWriter.Create(Application.StartupPath & "\" & DEFAULT_FILENAME, New XmlWriterSettings With {.Indent = True})
				' The root wraps five children. ReadXml finds the tables by name, so their order
				' here does not need to match the reads.
				writer.WriteStartElement("toteConfig")
				' Values come from the passed object rather than Me, so one instance can save
				' another instance's settings.
				WritePicture(writer, "coverImage", _appConfig.CoverImage)
				WritePicture(writer, "decisionDashboard", _appConfig.DecisionDashboard)
				WritePicture(writer, "chatDashboard", _appConfig.ChatDashboard)
				WriteText(writer, "auctionInfo", _appConfig.AuctionInfo)
				WriteText(writer, "auctionDate", _appConfig.AuctionDate)
				writer.WriteEndElement()
			End Using

		End Sub

		''' <summary>
		''' Writes the named element with four child elements, each holding the integer as text, so
		''' a left of 120 becomes the string "120", which CInt turns back into 120 on read.
		''' </summary>
		Private Shared Sub WritePicture(ByVal writer As XmlWriter, ByVal name As String, ByVal picture As DynamicControls.PictureBoxExt)
			writer.WriteStartElement(name)
			writer.WriteElementString("left", CStr(picture.Location.X))
			writer.WriteElementString("top", CStr(picture.Location.Y))
			writer.WriteElementString("height", CStr(picture.SizeHeight))
			writer.WriteElementString("width", CStr(picture.SizeWidth))
			writer.WriteEndElement()
		End Sub

		''' <summary>
		''' Same shape as WritePicture minus height and width, matching the two columns
		''' ReadConfigInfo reads for auctionInfo and auctionDate.
		''' </summary>
		Private Shared Sub WriteText(ByVal writer As XmlWriter, ByVal name As String, ByVal text As DynamicControls.TextControl)
			writer.WriteStartElement(name)
			writer.WriteElementString("left", CStr(text.Location.X))
			writer.WriteElementString("top", CStr(text.Location.Y))
			writer.WriteEndElement()
		End Sub

#End Region

#Region " Override Methods "

		''' <summary>
		''' Delegates to the AuctionInfo text control's ToString, so it throws if that property has
		''' been set to Nothing.
		''' </summary>
		Public Overrides Function ToString() As String
			Return Me.AuctionInfo.ToString
		End Function

#End Region

	End Class

End Namespace
