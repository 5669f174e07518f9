Namespace My.Resources
	
	<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
	 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
	 Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
	Friend Class Tasks
		
		Private Shared resourceMan As Global.System.Resources.ResourceManager
		
		Private Shared resourceCulture As Global.System.Globalization.CultureInfo
		
		<Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
		Friend Sub New()
			MyBase.New
		End Sub
		
		<Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
			Get
				If Object.ReferenceEquals(resourceMan, Nothing) Then
					Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Tasks", GetType(Tasks).Assembly)
					resourceMan = temp
				End If
				Return resourceMan
			End Get
		End Property
		
		<Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
			Get
				Return resourceCulture
			End Get
			Set
				resourceCulture = value
			End Set
		End Property
		
		Friend Shared ReadOnly Property _174() As String
			Get
				Return ResourceManager.GetString("_174", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _179() As String
			Get
				Return ResourceManager.GetString("_179", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _199() As String
			Get
				Return ResourceManager.GetString("_199", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _2000() As String
			Get
				Return ResourceManager.GetString("_2000", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _22192() As String
			Get
				Return ResourceManager.GetString("_22192", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _24() As String
			Get
				Return ResourceManager.GetString("_24", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _283() As String
			Get
				Return ResourceManager.GetString("_283", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _301() As String
			Get
				Return ResourceManager.GetString("_301", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _321() As String
			Get
				Return ResourceManager.GetString("_321", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _340() As String
			Get
				Return ResourceManager.GetString("_340", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _361() As String
			Get
				Return ResourceManager.GetString("_361", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _366() As String
			Get
				Return ResourceManager.GetString("_366", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _4046() As String
			Get
				Return ResourceManager.GetString("_4046", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _43() As String
			Get
				Return ResourceManager.GetString("_43", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _6() As String
			Get
				Return ResourceManager.GetString("_6", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _661() As String
			Get
				Return ResourceManager.GetString("_661", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _692() As String
			Get
				Return ResourceManager.GetString("_692", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _70() As String
			Get
				Return ResourceManager.GetString("_70", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _710() As String
			Get
				Return ResourceManager.GetString("_710", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _724() As String
			Get
				Return ResourceManager.GetString("_724", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _727() As String
			Get
				Return ResourceManager.GetString("_727", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _732() As String
			Get
				Return ResourceManager.GetString("_732", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _751() As String
			Get
				Return ResourceManager.GetString("_751", resourceCulture)
			End Get
		End Property
		
		Friend Shared ReadOnly Property _758() As String
			Get
				Return ResourceManager.GetString("_758", resourceCulture)
			End Get
		End Property
	End Class
End Namespace
