' A user control that serves as a base property page: it implements IPropertyPage with overridable
' members that do nothing, so a derived page supplies its heading, ID, section and settings
' handling.
Imports Interfaces
Partial Public Class PluginPageForm
	Inherits System.Windows.Forms.UserControl
	Implements Interfaces.IPropertyPage

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

#Region " IPropertyPage Interface"
	Public Overridable ReadOnly Property Heading() As String Implements Interfaces.IPropertyPage.Heading
		Get
		End Get
	End Property

	Public Overridable ReadOnly Property ID() As String Implements Interfaces.IPropertyPage.ID
		Get
		End Get
	End Property

	''' <summary>
	''' Empty here, so a page that needs settings overrides both this and SaveSettings with the same
	''' IProperties keys.
	''' </summary>
	Public Overridable Sub LoadSettings(ByVal settings As Interfaces.IProperties) Implements Interfaces.IPropertyPage.LoadSettings
	End Sub

	Public Overridable Sub SaveSettings(ByVal settings As Interfaces.IProperties) Implements Interfaces.IPropertyPage.SaveSettings
	End Sub

	Public Overridable ReadOnly Property Section() As String Implements Interfaces.IPropertyPage.Section
		Get
		End Get
	End Property
#End Region

	Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
		MyBase.OnLoad(e)

	End Sub


End Class
