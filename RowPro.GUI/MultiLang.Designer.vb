<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
Friend Class MultiLang
	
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
				Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MultiLang", GetType(MultiLang).Assembly)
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
	
	Friend Shared ReadOnly Property _10() As String
		Get
			Return ResourceManager.GetString("_10", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _100() As String
		Get
			Return ResourceManager.GetString("_100", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1004() As String
		Get
			Return ResourceManager.GetString("_1004", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1005() As String
		Get
			Return ResourceManager.GetString("_1005", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1006() As String
		Get
			Return ResourceManager.GetString("_1006", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1007() As String
		Get
			Return ResourceManager.GetString("_1007", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1008() As String
		Get
			Return ResourceManager.GetString("_1008", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1009() As String
		Get
			Return ResourceManager.GetString("_1009", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _101() As String
		Get
			Return ResourceManager.GetString("_101", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1010() As String
		Get
			Return ResourceManager.GetString("_1010", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1011() As String
		Get
			Return ResourceManager.GetString("_1011", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1012() As String
		Get
			Return ResourceManager.GetString("_1012", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1013() As String
		Get
			Return ResourceManager.GetString("_1013", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1014() As String
		Get
			Return ResourceManager.GetString("_1014", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1015() As String
		Get
			Return ResourceManager.GetString("_1015", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1016() As String
		Get
			Return ResourceManager.GetString("_1016", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1017() As String
		Get
			Return ResourceManager.GetString("_1017", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1018() As String
		Get
			Return ResourceManager.GetString("_1018", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1019() As String
		Get
			Return ResourceManager.GetString("_1019", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _102() As String
		Get
			Return ResourceManager.GetString("_102", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1020() As String
		Get
			Return ResourceManager.GetString("_1020", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1021() As String
		Get
			Return ResourceManager.GetString("_1021", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1022() As String
		Get
			Return ResourceManager.GetString("_1022", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1023() As String
		Get
			Return ResourceManager.GetString("_1023", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1024() As String
		Get
			Return ResourceManager.GetString("_1024", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1025() As String
		Get
			Return ResourceManager.GetString("_1025", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1026() As String
		Get
			Return ResourceManager.GetString("_1026", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1027() As String
		Get
			Return ResourceManager.GetString("_1027", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1028() As String
		Get
			Return ResourceManager.GetString("_1028", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1029() As String
		Get
			Return ResourceManager.GetString("_1029", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _103() As String
		Get
			Return ResourceManager.GetString("_103", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1030() As String
		Get
			Return ResourceManager.GetString("_1030", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1031() As String
		Get
			Return ResourceManager.GetString("_1031", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1032() As String
		Get
			Return ResourceManager.GetString("_1032", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1034() As String
		Get
			Return ResourceManager.GetString("_1034", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1035() As String
		Get
			Return ResourceManager.GetString("_1035", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1036() As String
		Get
			Return ResourceManager.GetString("_1036", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1037() As String
		Get
			Return ResourceManager.GetString("_1037", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1038() As String
		Get
			Return ResourceManager.GetString("_1038", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1039() As String
		Get
			Return ResourceManager.GetString("_1039", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _104() As String
		Get
			Return ResourceManager.GetString("_104", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1040() As String
		Get
			Return ResourceManager.GetString("_1040", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1045() As String
		Get
			Return ResourceManager.GetString("_1045", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1046() As String
		Get
			Return ResourceManager.GetString("_1046", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1047() As String
		Get
			Return ResourceManager.GetString("_1047", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1048() As String
		Get
			Return ResourceManager.GetString("_1048", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1049() As String
		Get
			Return ResourceManager.GetString("_1049", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1050() As String
		Get
			Return ResourceManager.GetString("_1050", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1051() As String
		Get
			Return ResourceManager.GetString("_1051", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1052() As String
		Get
			Return ResourceManager.GetString("_1052", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1053() As String
		Get
			Return ResourceManager.GetString("_1053", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1054() As String
		Get
			Return ResourceManager.GetString("_1054", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1055() As String
		Get
			Return ResourceManager.GetString("_1055", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1056() As String
		Get
			Return ResourceManager.GetString("_1056", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1057() As String
		Get
			Return ResourceManager.GetString("_1057", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1058() As String
		Get
			Return ResourceManager.GetString("_1058", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1059() As String
		Get
			Return ResourceManager.GetString("_1059", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1061() As String
		Get
			Return ResourceManager.GetString("_1061", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1062() As String
		Get
			Return ResourceManager.GetString("_1062", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1063() As String
		Get
			Return ResourceManager.GetString("_1063", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1064() As String
		Get
			Return ResourceManager.GetString("_1064", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1065() As String
		Get
			Return ResourceManager.GetString("_1065", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1066() As String
		Get
			Return ResourceManager.GetString("_1066", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1067() As String
		Get
			Return ResourceManager.GetString("_1067", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1068() As String
		Get
			Return ResourceManager.GetString("_1068", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1069() As String
		Get
			Return ResourceManager.GetString("_1069", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _107() As String
		Get
			Return ResourceManager.GetString("_107", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1070() As String
		Get
			Return ResourceManager.GetString("_1070", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1071() As String
		Get
			Return ResourceManager.GetString("_1071", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1072() As String
		Get
			Return ResourceManager.GetString("_1072", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1073() As String
		Get
			Return ResourceManager.GetString("_1073", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1074() As String
		Get
			Return ResourceManager.GetString("_1074", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1075() As String
		Get
			Return ResourceManager.GetString("_1075", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1076() As String
		Get
			Return ResourceManager.GetString("_1076", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1077() As String
		Get
			Return ResourceManager.GetString("_1077", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1078() As String
		Get
			Return ResourceManager.GetString("_1078", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1079() As String
		Get
			Return ResourceManager.GetString("_1079", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _108() As String
		Get
			Return ResourceManager.GetString("_108", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1080() As String
		Get
			Return ResourceManager.GetString("_1080", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1081() As String
		Get
			Return ResourceManager.GetString("_1081", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1082() As String
		Get
			Return ResourceManager.GetString("_1082", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1083() As String
		Get
			Return ResourceManager.GetString("_1083", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1085() As String
		Get
			Return ResourceManager.GetString("_1085", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1086() As String
		Get
			Return ResourceManager.GetString("_1086", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1087() As String
		Get
			Return ResourceManager.GetString("_1087", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1088() As String
		Get
			Return ResourceManager.GetString("_1088", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1089() As String
		Get
			Return ResourceManager.GetString("_1089", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _109() As String
		Get
			Return ResourceManager.GetString("_109", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1090() As String
		Get
			Return ResourceManager.GetString("_1090", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1091() As String
		Get
			Return ResourceManager.GetString("_1091", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1092() As String
		Get
			Return ResourceManager.GetString("_1092", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1093() As String
		Get
			Return ResourceManager.GetString("_1093", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1094() As String
		Get
			Return ResourceManager.GetString("_1094", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1095() As String
		Get
			Return ResourceManager.GetString("_1095", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1096() As String
		Get
			Return ResourceManager.GetString("_1096", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1097() As String
		Get
			Return ResourceManager.GetString("_1097", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _11() As String
		Get
			Return ResourceManager.GetString("_11", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1104() As String
		Get
			Return ResourceManager.GetString("_1104", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1105() As String
		Get
			Return ResourceManager.GetString("_1105", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1106() As String
		Get
			Return ResourceManager.GetString("_1106", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1109() As String
		Get
			Return ResourceManager.GetString("_1109", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1110() As String
		Get
			Return ResourceManager.GetString("_1110", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1111() As String
		Get
			Return ResourceManager.GetString("_1111", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1112() As String
		Get
			Return ResourceManager.GetString("_1112", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1113() As String
		Get
			Return ResourceManager.GetString("_1113", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1114() As String
		Get
			Return ResourceManager.GetString("_1114", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1116() As String
		Get
			Return ResourceManager.GetString("_1116", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1117() As String
		Get
			Return ResourceManager.GetString("_1117", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1118() As String
		Get
			Return ResourceManager.GetString("_1118", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1119() As String
		Get
			Return ResourceManager.GetString("_1119", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _112() As String
		Get
			Return ResourceManager.GetString("_112", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1120() As String
		Get
			Return ResourceManager.GetString("_1120", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1121() As String
		Get
			Return ResourceManager.GetString("_1121", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1122() As String
		Get
			Return ResourceManager.GetString("_1122", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1123() As String
		Get
			Return ResourceManager.GetString("_1123", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1124() As String
		Get
			Return ResourceManager.GetString("_1124", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1125() As String
		Get
			Return ResourceManager.GetString("_1125", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1126() As String
		Get
			Return ResourceManager.GetString("_1126", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1127() As String
		Get
			Return ResourceManager.GetString("_1127", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1128() As String
		Get
			Return ResourceManager.GetString("_1128", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1129() As String
		Get
			Return ResourceManager.GetString("_1129", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1130() As String
		Get
			Return ResourceManager.GetString("_1130", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1131() As String
		Get
			Return ResourceManager.GetString("_1131", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1132() As String
		Get
			Return ResourceManager.GetString("_1132", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1133() As String
		Get
			Return ResourceManager.GetString("_1133", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1134() As String
		Get
			Return ResourceManager.GetString("_1134", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1135() As String
		Get
			Return ResourceManager.GetString("_1135", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1136() As String
		Get
			Return ResourceManager.GetString("_1136", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1137() As String
		Get
			Return ResourceManager.GetString("_1137", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1138() As String
		Get
			Return ResourceManager.GetString("_1138", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1139() As String
		Get
			Return ResourceManager.GetString("_1139", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _114() As String
		Get
			Return ResourceManager.GetString("_114", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1140() As String
		Get
			Return ResourceManager.GetString("_1140", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1141() As String
		Get
			Return ResourceManager.GetString("_1141", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1142() As String
		Get
			Return ResourceManager.GetString("_1142", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1145() As String
		Get
			Return ResourceManager.GetString("_1145", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1146() As String
		Get
			Return ResourceManager.GetString("_1146", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1147() As String
		Get
			Return ResourceManager.GetString("_1147", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1148() As String
		Get
			Return ResourceManager.GetString("_1148", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1149() As String
		Get
			Return ResourceManager.GetString("_1149", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _115() As String
		Get
			Return ResourceManager.GetString("_115", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1150() As String
		Get
			Return ResourceManager.GetString("_1150", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1151() As String
		Get
			Return ResourceManager.GetString("_1151", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1152() As String
		Get
			Return ResourceManager.GetString("_1152", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1153() As String
		Get
			Return ResourceManager.GetString("_1153", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1154() As String
		Get
			Return ResourceManager.GetString("_1154", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1155() As String
		Get
			Return ResourceManager.GetString("_1155", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1156() As String
		Get
			Return ResourceManager.GetString("_1156", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1157() As String
		Get
			Return ResourceManager.GetString("_1157", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1158() As String
		Get
			Return ResourceManager.GetString("_1158", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1159() As String
		Get
			Return ResourceManager.GetString("_1159", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _116() As String
		Get
			Return ResourceManager.GetString("_116", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1161() As String
		Get
			Return ResourceManager.GetString("_1161", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1162() As String
		Get
			Return ResourceManager.GetString("_1162", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _117() As String
		Get
			Return ResourceManager.GetString("_117", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1171() As String
		Get
			Return ResourceManager.GetString("_1171", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1173() As String
		Get
			Return ResourceManager.GetString("_1173", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1174() As String
		Get
			Return ResourceManager.GetString("_1174", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1175() As String
		Get
			Return ResourceManager.GetString("_1175", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1176() As String
		Get
			Return ResourceManager.GetString("_1176", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1177() As String
		Get
			Return ResourceManager.GetString("_1177", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1179() As String
		Get
			Return ResourceManager.GetString("_1179", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _118() As String
		Get
			Return ResourceManager.GetString("_118", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1181() As String
		Get
			Return ResourceManager.GetString("_1181", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1182() As String
		Get
			Return ResourceManager.GetString("_1182", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1183() As String
		Get
			Return ResourceManager.GetString("_1183", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1184() As String
		Get
			Return ResourceManager.GetString("_1184", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1185() As String
		Get
			Return ResourceManager.GetString("_1185", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1186() As String
		Get
			Return ResourceManager.GetString("_1186", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1187() As String
		Get
			Return ResourceManager.GetString("_1187", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1188() As String
		Get
			Return ResourceManager.GetString("_1188", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1189() As String
		Get
			Return ResourceManager.GetString("_1189", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _119() As String
		Get
			Return ResourceManager.GetString("_119", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1190() As String
		Get
			Return ResourceManager.GetString("_1190", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1191() As String
		Get
			Return ResourceManager.GetString("_1191", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1192() As String
		Get
			Return ResourceManager.GetString("_1192", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1193() As String
		Get
			Return ResourceManager.GetString("_1193", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1194() As String
		Get
			Return ResourceManager.GetString("_1194", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1195() As String
		Get
			Return ResourceManager.GetString("_1195", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1196() As String
		Get
			Return ResourceManager.GetString("_1196", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1197() As String
		Get
			Return ResourceManager.GetString("_1197", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1198() As String
		Get
			Return ResourceManager.GetString("_1198", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _12() As String
		Get
			Return ResourceManager.GetString("_12", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _120() As String
		Get
			Return ResourceManager.GetString("_120", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1200() As String
		Get
			Return ResourceManager.GetString("_1200", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1201() As String
		Get
			Return ResourceManager.GetString("_1201", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1203() As String
		Get
			Return ResourceManager.GetString("_1203", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1204() As String
		Get
			Return ResourceManager.GetString("_1204", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1205() As String
		Get
			Return ResourceManager.GetString("_1205", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1206() As String
		Get
			Return ResourceManager.GetString("_1206", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1207() As String
		Get
			Return ResourceManager.GetString("_1207", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1208() As String
		Get
			Return ResourceManager.GetString("_1208", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _121() As String
		Get
			Return ResourceManager.GetString("_121", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1210() As String
		Get
			Return ResourceManager.GetString("_1210", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1211() As String
		Get
			Return ResourceManager.GetString("_1211", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1212() As String
		Get
			Return ResourceManager.GetString("_1212", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1213() As String
		Get
			Return ResourceManager.GetString("_1213", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1214() As String
		Get
			Return ResourceManager.GetString("_1214", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1215() As String
		Get
			Return ResourceManager.GetString("_1215", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1216() As String
		Get
			Return ResourceManager.GetString("_1216", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1217() As String
		Get
			Return ResourceManager.GetString("_1217", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1218() As String
		Get
			Return ResourceManager.GetString("_1218", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1219() As String
		Get
			Return ResourceManager.GetString("_1219", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _122() As String
		Get
			Return ResourceManager.GetString("_122", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1220() As String
		Get
			Return ResourceManager.GetString("_1220", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1221() As String
		Get
			Return ResourceManager.GetString("_1221", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1222() As String
		Get
			Return ResourceManager.GetString("_1222", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1223() As String
		Get
			Return ResourceManager.GetString("_1223", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1224() As String
		Get
			Return ResourceManager.GetString("_1224", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1225() As String
		Get
			Return ResourceManager.GetString("_1225", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1226() As String
		Get
			Return ResourceManager.GetString("_1226", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1227() As String
		Get
			Return ResourceManager.GetString("_1227", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1228() As String
		Get
			Return ResourceManager.GetString("_1228", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1229() As String
		Get
			Return ResourceManager.GetString("_1229", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _123() As String
		Get
			Return ResourceManager.GetString("_123", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1230() As String
		Get
			Return ResourceManager.GetString("_1230", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1231() As String
		Get
			Return ResourceManager.GetString("_1231", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1232() As String
		Get
			Return ResourceManager.GetString("_1232", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1233() As String
		Get
			Return ResourceManager.GetString("_1233", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1234() As String
		Get
			Return ResourceManager.GetString("_1234", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1236() As String
		Get
			Return ResourceManager.GetString("_1236", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1237() As String
		Get
			Return ResourceManager.GetString("_1237", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1238() As String
		Get
			Return ResourceManager.GetString("_1238", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1239() As String
		Get
			Return ResourceManager.GetString("_1239", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _124() As String
		Get
			Return ResourceManager.GetString("_124", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1240() As String
		Get
			Return ResourceManager.GetString("_1240", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1246() As String
		Get
			Return ResourceManager.GetString("_1246", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1247() As String
		Get
			Return ResourceManager.GetString("_1247", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _125() As String
		Get
			Return ResourceManager.GetString("_125", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1253() As String
		Get
			Return ResourceManager.GetString("_1253", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1254() As String
		Get
			Return ResourceManager.GetString("_1254", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1256() As String
		Get
			Return ResourceManager.GetString("_1256", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1257() As String
		Get
			Return ResourceManager.GetString("_1257", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1258() As String
		Get
			Return ResourceManager.GetString("_1258", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1259() As String
		Get
			Return ResourceManager.GetString("_1259", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _126() As String
		Get
			Return ResourceManager.GetString("_126", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1260() As String
		Get
			Return ResourceManager.GetString("_1260", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1261() As String
		Get
			Return ResourceManager.GetString("_1261", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1262() As String
		Get
			Return ResourceManager.GetString("_1262", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1263() As String
		Get
			Return ResourceManager.GetString("_1263", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1264() As String
		Get
			Return ResourceManager.GetString("_1264", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1265() As String
		Get
			Return ResourceManager.GetString("_1265", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1266() As String
		Get
			Return ResourceManager.GetString("_1266", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1267() As String
		Get
			Return ResourceManager.GetString("_1267", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1269() As String
		Get
			Return ResourceManager.GetString("_1269", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _127() As String
		Get
			Return ResourceManager.GetString("_127", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1270() As String
		Get
			Return ResourceManager.GetString("_1270", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1271() As String
		Get
			Return ResourceManager.GetString("_1271", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1272() As String
		Get
			Return ResourceManager.GetString("_1272", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1275() As String
		Get
			Return ResourceManager.GetString("_1275", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1276() As String
		Get
			Return ResourceManager.GetString("_1276", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1277() As String
		Get
			Return ResourceManager.GetString("_1277", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1278() As String
		Get
			Return ResourceManager.GetString("_1278", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1279() As String
		Get
			Return ResourceManager.GetString("_1279", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _128() As String
		Get
			Return ResourceManager.GetString("_128", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1280() As String
		Get
			Return ResourceManager.GetString("_1280", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1281() As String
		Get
			Return ResourceManager.GetString("_1281", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1282() As String
		Get
			Return ResourceManager.GetString("_1282", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1283() As String
		Get
			Return ResourceManager.GetString("_1283", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1284() As String
		Get
			Return ResourceManager.GetString("_1284", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1285() As String
		Get
			Return ResourceManager.GetString("_1285", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1286() As String
		Get
			Return ResourceManager.GetString("_1286", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1287() As String
		Get
			Return ResourceManager.GetString("_1287", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1288() As String
		Get
			Return ResourceManager.GetString("_1288", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1289() As String
		Get
			Return ResourceManager.GetString("_1289", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _129() As String
		Get
			Return ResourceManager.GetString("_129", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1290() As String
		Get
			Return ResourceManager.GetString("_1290", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1298() As String
		Get
			Return ResourceManager.GetString("_1298", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1299() As String
		Get
			Return ResourceManager.GetString("_1299", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _13() As String
		Get
			Return ResourceManager.GetString("_13", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _130() As String
		Get
			Return ResourceManager.GetString("_130", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1301() As String
		Get
			Return ResourceManager.GetString("_1301", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1302() As String
		Get
			Return ResourceManager.GetString("_1302", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1303() As String
		Get
			Return ResourceManager.GetString("_1303", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1304() As String
		Get
			Return ResourceManager.GetString("_1304", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1305() As String
		Get
			Return ResourceManager.GetString("_1305", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1306() As String
		Get
			Return ResourceManager.GetString("_1306", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1308() As String
		Get
			Return ResourceManager.GetString("_1308", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1309() As String
		Get
			Return ResourceManager.GetString("_1309", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _131() As String
		Get
			Return ResourceManager.GetString("_131", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1314() As String
		Get
			Return ResourceManager.GetString("_1314", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1315() As String
		Get
			Return ResourceManager.GetString("_1315", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1316() As String
		Get
			Return ResourceManager.GetString("_1316", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1317() As String
		Get
			Return ResourceManager.GetString("_1317", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1318() As String
		Get
			Return ResourceManager.GetString("_1318", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1319() As String
		Get
			Return ResourceManager.GetString("_1319", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _132() As String
		Get
			Return ResourceManager.GetString("_132", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1320() As String
		Get
			Return ResourceManager.GetString("_1320", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1321() As String
		Get
			Return ResourceManager.GetString("_1321", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1322() As String
		Get
			Return ResourceManager.GetString("_1322", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1323() As String
		Get
			Return ResourceManager.GetString("_1323", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1324() As String
		Get
			Return ResourceManager.GetString("_1324", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1325() As String
		Get
			Return ResourceManager.GetString("_1325", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1326() As String
		Get
			Return ResourceManager.GetString("_1326", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1328() As String
		Get
			Return ResourceManager.GetString("_1328", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1329() As String
		Get
			Return ResourceManager.GetString("_1329", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _133() As String
		Get
			Return ResourceManager.GetString("_133", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1330() As String
		Get
			Return ResourceManager.GetString("_1330", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1331() As String
		Get
			Return ResourceManager.GetString("_1331", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1332() As String
		Get
			Return ResourceManager.GetString("_1332", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1333() As String
		Get
			Return ResourceManager.GetString("_1333", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1334() As String
		Get
			Return ResourceManager.GetString("_1334", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1335() As String
		Get
			Return ResourceManager.GetString("_1335", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1336() As String
		Get
			Return ResourceManager.GetString("_1336", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1337() As String
		Get
			Return ResourceManager.GetString("_1337", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1338() As String
		Get
			Return ResourceManager.GetString("_1338", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1339() As String
		Get
			Return ResourceManager.GetString("_1339", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1340() As String
		Get
			Return ResourceManager.GetString("_1340", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1341() As String
		Get
			Return ResourceManager.GetString("_1341", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1342() As String
		Get
			Return ResourceManager.GetString("_1342", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1343() As String
		Get
			Return ResourceManager.GetString("_1343", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1344() As String
		Get
			Return ResourceManager.GetString("_1344", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1345() As String
		Get
			Return ResourceManager.GetString("_1345", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1346() As String
		Get
			Return ResourceManager.GetString("_1346", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1347() As String
		Get
			Return ResourceManager.GetString("_1347", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1348() As String
		Get
			Return ResourceManager.GetString("_1348", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1349() As String
		Get
			Return ResourceManager.GetString("_1349", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1350() As String
		Get
			Return ResourceManager.GetString("_1350", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1351() As String
		Get
			Return ResourceManager.GetString("_1351", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1352() As String
		Get
			Return ResourceManager.GetString("_1352", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1353() As String
		Get
			Return ResourceManager.GetString("_1353", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1354() As String
		Get
			Return ResourceManager.GetString("_1354", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1355() As String
		Get
			Return ResourceManager.GetString("_1355", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1356() As String
		Get
			Return ResourceManager.GetString("_1356", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1357() As String
		Get
			Return ResourceManager.GetString("_1357", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1358() As String
		Get
			Return ResourceManager.GetString("_1358", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1359() As String
		Get
			Return ResourceManager.GetString("_1359", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _136() As String
		Get
			Return ResourceManager.GetString("_136", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _137() As String
		Get
			Return ResourceManager.GetString("_137", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1375() As String
		Get
			Return ResourceManager.GetString("_1375", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1376() As String
		Get
			Return ResourceManager.GetString("_1376", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1377() As String
		Get
			Return ResourceManager.GetString("_1377", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1378() As String
		Get
			Return ResourceManager.GetString("_1378", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _138() As String
		Get
			Return ResourceManager.GetString("_138", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1386() As String
		Get
			Return ResourceManager.GetString("_1386", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1391() As String
		Get
			Return ResourceManager.GetString("_1391", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1393() As String
		Get
			Return ResourceManager.GetString("_1393", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _14() As String
		Get
			Return ResourceManager.GetString("_14", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _140() As String
		Get
			Return ResourceManager.GetString("_140", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1405() As String
		Get
			Return ResourceManager.GetString("_1405", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1407() As String
		Get
			Return ResourceManager.GetString("_1407", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1408() As String
		Get
			Return ResourceManager.GetString("_1408", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1409() As String
		Get
			Return ResourceManager.GetString("_1409", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _141() As String
		Get
			Return ResourceManager.GetString("_141", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1410() As String
		Get
			Return ResourceManager.GetString("_1410", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1411() As String
		Get
			Return ResourceManager.GetString("_1411", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1412() As String
		Get
			Return ResourceManager.GetString("_1412", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1413() As String
		Get
			Return ResourceManager.GetString("_1413", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1414() As String
		Get
			Return ResourceManager.GetString("_1414", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1416() As String
		Get
			Return ResourceManager.GetString("_1416", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1417() As String
		Get
			Return ResourceManager.GetString("_1417", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _142() As String
		Get
			Return ResourceManager.GetString("_142", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1420() As String
		Get
			Return ResourceManager.GetString("_1420", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1423() As String
		Get
			Return ResourceManager.GetString("_1423", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1426() As String
		Get
			Return ResourceManager.GetString("_1426", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1427() As String
		Get
			Return ResourceManager.GetString("_1427", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1428() As String
		Get
			Return ResourceManager.GetString("_1428", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1429() As String
		Get
			Return ResourceManager.GetString("_1429", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _143() As String
		Get
			Return ResourceManager.GetString("_143", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1430() As String
		Get
			Return ResourceManager.GetString("_1430", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1432() As String
		Get
			Return ResourceManager.GetString("_1432", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1433() As String
		Get
			Return ResourceManager.GetString("_1433", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1434() As String
		Get
			Return ResourceManager.GetString("_1434", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _144() As String
		Get
			Return ResourceManager.GetString("_144", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1443() As String
		Get
			Return ResourceManager.GetString("_1443", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1444() As String
		Get
			Return ResourceManager.GetString("_1444", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1445() As String
		Get
			Return ResourceManager.GetString("_1445", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1446() As String
		Get
			Return ResourceManager.GetString("_1446", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1449() As String
		Get
			Return ResourceManager.GetString("_1449", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1450() As String
		Get
			Return ResourceManager.GetString("_1450", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1451() As String
		Get
			Return ResourceManager.GetString("_1451", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1452() As String
		Get
			Return ResourceManager.GetString("_1452", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1453() As String
		Get
			Return ResourceManager.GetString("_1453", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1454() As String
		Get
			Return ResourceManager.GetString("_1454", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1455() As String
		Get
			Return ResourceManager.GetString("_1455", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1456() As String
		Get
			Return ResourceManager.GetString("_1456", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1457() As String
		Get
			Return ResourceManager.GetString("_1457", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1458() As String
		Get
			Return ResourceManager.GetString("_1458", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1459() As String
		Get
			Return ResourceManager.GetString("_1459", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _146() As String
		Get
			Return ResourceManager.GetString("_146", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1460() As String
		Get
			Return ResourceManager.GetString("_1460", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1461() As String
		Get
			Return ResourceManager.GetString("_1461", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1462() As String
		Get
			Return ResourceManager.GetString("_1462", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1463() As String
		Get
			Return ResourceManager.GetString("_1463", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1464() As String
		Get
			Return ResourceManager.GetString("_1464", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1465() As String
		Get
			Return ResourceManager.GetString("_1465", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1466() As String
		Get
			Return ResourceManager.GetString("_1466", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1467() As String
		Get
			Return ResourceManager.GetString("_1467", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1468() As String
		Get
			Return ResourceManager.GetString("_1468", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1469() As String
		Get
			Return ResourceManager.GetString("_1469", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _147() As String
		Get
			Return ResourceManager.GetString("_147", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1470() As String
		Get
			Return ResourceManager.GetString("_1470", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1471() As String
		Get
			Return ResourceManager.GetString("_1471", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1472() As String
		Get
			Return ResourceManager.GetString("_1472", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1473() As String
		Get
			Return ResourceManager.GetString("_1473", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1474() As String
		Get
			Return ResourceManager.GetString("_1474", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1475() As String
		Get
			Return ResourceManager.GetString("_1475", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1476() As String
		Get
			Return ResourceManager.GetString("_1476", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _148() As String
		Get
			Return ResourceManager.GetString("_148", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1483() As String
		Get
			Return ResourceManager.GetString("_1483", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1485() As String
		Get
			Return ResourceManager.GetString("_1485", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1486() As String
		Get
			Return ResourceManager.GetString("_1486", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1488() As String
		Get
			Return ResourceManager.GetString("_1488", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1489() As String
		Get
			Return ResourceManager.GetString("_1489", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _149() As String
		Get
			Return ResourceManager.GetString("_149", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1490() As String
		Get
			Return ResourceManager.GetString("_1490", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1491() As String
		Get
			Return ResourceManager.GetString("_1491", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1492() As String
		Get
			Return ResourceManager.GetString("_1492", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1493() As String
		Get
			Return ResourceManager.GetString("_1493", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1494() As String
		Get
			Return ResourceManager.GetString("_1494", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1495() As String
		Get
			Return ResourceManager.GetString("_1495", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1496() As String
		Get
			Return ResourceManager.GetString("_1496", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1497() As String
		Get
			Return ResourceManager.GetString("_1497", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1498() As String
		Get
			Return ResourceManager.GetString("_1498", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1499() As String
		Get
			Return ResourceManager.GetString("_1499", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _15() As String
		Get
			Return ResourceManager.GetString("_15", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1500() As String
		Get
			Return ResourceManager.GetString("_1500", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1501() As String
		Get
			Return ResourceManager.GetString("_1501", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1502() As String
		Get
			Return ResourceManager.GetString("_1502", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1503() As String
		Get
			Return ResourceManager.GetString("_1503", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1504() As String
		Get
			Return ResourceManager.GetString("_1504", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1505() As String
		Get
			Return ResourceManager.GetString("_1505", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1506() As String
		Get
			Return ResourceManager.GetString("_1506", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1507() As String
		Get
			Return ResourceManager.GetString("_1507", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1508() As String
		Get
			Return ResourceManager.GetString("_1508", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1509() As String
		Get
			Return ResourceManager.GetString("_1509", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _151() As String
		Get
			Return ResourceManager.GetString("_151", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1510() As String
		Get
			Return ResourceManager.GetString("_1510", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1511() As String
		Get
			Return ResourceManager.GetString("_1511", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1512() As String
		Get
			Return ResourceManager.GetString("_1512", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1513() As String
		Get
			Return ResourceManager.GetString("_1513", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1514() As String
		Get
			Return ResourceManager.GetString("_1514", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1515() As String
		Get
			Return ResourceManager.GetString("_1515", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1516() As String
		Get
			Return ResourceManager.GetString("_1516", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1517() As String
		Get
			Return ResourceManager.GetString("_1517", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1518() As String
		Get
			Return ResourceManager.GetString("_1518", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1519() As String
		Get
			Return ResourceManager.GetString("_1519", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _152() As String
		Get
			Return ResourceManager.GetString("_152", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1520() As String
		Get
			Return ResourceManager.GetString("_1520", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1521() As String
		Get
			Return ResourceManager.GetString("_1521", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1522() As String
		Get
			Return ResourceManager.GetString("_1522", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1523() As String
		Get
			Return ResourceManager.GetString("_1523", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1524() As String
		Get
			Return ResourceManager.GetString("_1524", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1525() As String
		Get
			Return ResourceManager.GetString("_1525", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1526() As String
		Get
			Return ResourceManager.GetString("_1526", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1527() As String
		Get
			Return ResourceManager.GetString("_1527", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1528() As String
		Get
			Return ResourceManager.GetString("_1528", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1529() As String
		Get
			Return ResourceManager.GetString("_1529", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _153() As String
		Get
			Return ResourceManager.GetString("_153", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1530() As String
		Get
			Return ResourceManager.GetString("_1530", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1531() As String
		Get
			Return ResourceManager.GetString("_1531", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1532() As String
		Get
			Return ResourceManager.GetString("_1532", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1533() As String
		Get
			Return ResourceManager.GetString("_1533", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1534() As String
		Get
			Return ResourceManager.GetString("_1534", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1535() As String
		Get
			Return ResourceManager.GetString("_1535", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1536() As String
		Get
			Return ResourceManager.GetString("_1536", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1537() As String
		Get
			Return ResourceManager.GetString("_1537", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1538() As String
		Get
			Return ResourceManager.GetString("_1538", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1539() As String
		Get
			Return ResourceManager.GetString("_1539", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _154() As String
		Get
			Return ResourceManager.GetString("_154", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1540() As String
		Get
			Return ResourceManager.GetString("_1540", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1541() As String
		Get
			Return ResourceManager.GetString("_1541", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1542() As String
		Get
			Return ResourceManager.GetString("_1542", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1543() As String
		Get
			Return ResourceManager.GetString("_1543", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1544() As String
		Get
			Return ResourceManager.GetString("_1544", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1545() As String
		Get
			Return ResourceManager.GetString("_1545", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1546() As String
		Get
			Return ResourceManager.GetString("_1546", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1547() As String
		Get
			Return ResourceManager.GetString("_1547", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1548() As String
		Get
			Return ResourceManager.GetString("_1548", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1549() As String
		Get
			Return ResourceManager.GetString("_1549", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1550() As String
		Get
			Return ResourceManager.GetString("_1550", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1551() As String
		Get
			Return ResourceManager.GetString("_1551", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1552() As String
		Get
			Return ResourceManager.GetString("_1552", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1554() As String
		Get
			Return ResourceManager.GetString("_1554", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1555() As String
		Get
			Return ResourceManager.GetString("_1555", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1556() As String
		Get
			Return ResourceManager.GetString("_1556", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1558() As String
		Get
			Return ResourceManager.GetString("_1558", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1559() As String
		Get
			Return ResourceManager.GetString("_1559", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _156() As String
		Get
			Return ResourceManager.GetString("_156", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1560() As String
		Get
			Return ResourceManager.GetString("_1560", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1561() As String
		Get
			Return ResourceManager.GetString("_1561", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1562() As String
		Get
			Return ResourceManager.GetString("_1562", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1563() As String
		Get
			Return ResourceManager.GetString("_1563", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1564() As String
		Get
			Return ResourceManager.GetString("_1564", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1565() As String
		Get
			Return ResourceManager.GetString("_1565", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1566() As String
		Get
			Return ResourceManager.GetString("_1566", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1567() As String
		Get
			Return ResourceManager.GetString("_1567", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1568() As String
		Get
			Return ResourceManager.GetString("_1568", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1569() As String
		Get
			Return ResourceManager.GetString("_1569", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _157() As String
		Get
			Return ResourceManager.GetString("_157", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1570() As String
		Get
			Return ResourceManager.GetString("_1570", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1571() As String
		Get
			Return ResourceManager.GetString("_1571", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1572() As String
		Get
			Return ResourceManager.GetString("_1572", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1573() As String
		Get
			Return ResourceManager.GetString("_1573", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1574() As String
		Get
			Return ResourceManager.GetString("_1574", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1575() As String
		Get
			Return ResourceManager.GetString("_1575", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1576() As String
		Get
			Return ResourceManager.GetString("_1576", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1577() As String
		Get
			Return ResourceManager.GetString("_1577", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1578() As String
		Get
			Return ResourceManager.GetString("_1578", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1579() As String
		Get
			Return ResourceManager.GetString("_1579", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _158() As String
		Get
			Return ResourceManager.GetString("_158", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1580() As String
		Get
			Return ResourceManager.GetString("_1580", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1581() As String
		Get
			Return ResourceManager.GetString("_1581", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1582() As String
		Get
			Return ResourceManager.GetString("_1582", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1583() As String
		Get
			Return ResourceManager.GetString("_1583", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1584() As String
		Get
			Return ResourceManager.GetString("_1584", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1585() As String
		Get
			Return ResourceManager.GetString("_1585", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1586() As String
		Get
			Return ResourceManager.GetString("_1586", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1587() As String
		Get
			Return ResourceManager.GetString("_1587", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1588() As String
		Get
			Return ResourceManager.GetString("_1588", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1589() As String
		Get
			Return ResourceManager.GetString("_1589", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _159() As String
		Get
			Return ResourceManager.GetString("_159", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1590() As String
		Get
			Return ResourceManager.GetString("_1590", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1591() As String
		Get
			Return ResourceManager.GetString("_1591", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1592() As String
		Get
			Return ResourceManager.GetString("_1592", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1593() As String
		Get
			Return ResourceManager.GetString("_1593", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1594() As String
		Get
			Return ResourceManager.GetString("_1594", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1595() As String
		Get
			Return ResourceManager.GetString("_1595", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1596() As String
		Get
			Return ResourceManager.GetString("_1596", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1597() As String
		Get
			Return ResourceManager.GetString("_1597", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1598() As String
		Get
			Return ResourceManager.GetString("_1598", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1599() As String
		Get
			Return ResourceManager.GetString("_1599", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _16() As String
		Get
			Return ResourceManager.GetString("_16", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1600() As String
		Get
			Return ResourceManager.GetString("_1600", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1601() As String
		Get
			Return ResourceManager.GetString("_1601", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1602() As String
		Get
			Return ResourceManager.GetString("_1602", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1603() As String
		Get
			Return ResourceManager.GetString("_1603", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1604() As String
		Get
			Return ResourceManager.GetString("_1604", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1605() As String
		Get
			Return ResourceManager.GetString("_1605", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1606() As String
		Get
			Return ResourceManager.GetString("_1606", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1607() As String
		Get
			Return ResourceManager.GetString("_1607", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1608() As String
		Get
			Return ResourceManager.GetString("_1608", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1609() As String
		Get
			Return ResourceManager.GetString("_1609", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _161() As String
		Get
			Return ResourceManager.GetString("_161", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1610() As String
		Get
			Return ResourceManager.GetString("_1610", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1611() As String
		Get
			Return ResourceManager.GetString("_1611", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1612() As String
		Get
			Return ResourceManager.GetString("_1612", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1613() As String
		Get
			Return ResourceManager.GetString("_1613", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1614() As String
		Get
			Return ResourceManager.GetString("_1614", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1615() As String
		Get
			Return ResourceManager.GetString("_1615", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1616() As String
		Get
			Return ResourceManager.GetString("_1616", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1617() As String
		Get
			Return ResourceManager.GetString("_1617", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1618() As String
		Get
			Return ResourceManager.GetString("_1618", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1619() As String
		Get
			Return ResourceManager.GetString("_1619", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _162() As String
		Get
			Return ResourceManager.GetString("_162", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1620() As String
		Get
			Return ResourceManager.GetString("_1620", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1621() As String
		Get
			Return ResourceManager.GetString("_1621", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1622() As String
		Get
			Return ResourceManager.GetString("_1622", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1623() As String
		Get
			Return ResourceManager.GetString("_1623", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1624() As String
		Get
			Return ResourceManager.GetString("_1624", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1625() As String
		Get
			Return ResourceManager.GetString("_1625", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1626() As String
		Get
			Return ResourceManager.GetString("_1626", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1627() As String
		Get
			Return ResourceManager.GetString("_1627", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1628() As String
		Get
			Return ResourceManager.GetString("_1628", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1629() As String
		Get
			Return ResourceManager.GetString("_1629", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _163() As String
		Get
			Return ResourceManager.GetString("_163", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1630() As String
		Get
			Return ResourceManager.GetString("_1630", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1631() As String
		Get
			Return ResourceManager.GetString("_1631", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1632() As String
		Get
			Return ResourceManager.GetString("_1632", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1633() As String
		Get
			Return ResourceManager.GetString("_1633", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1634() As String
		Get
			Return ResourceManager.GetString("_1634", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1635() As String
		Get
			Return ResourceManager.GetString("_1635", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1636() As String
		Get
			Return ResourceManager.GetString("_1636", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1637() As String
		Get
			Return ResourceManager.GetString("_1637", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1638() As String
		Get
			Return ResourceManager.GetString("_1638", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1639() As String
		Get
			Return ResourceManager.GetString("_1639", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _164() As String
		Get
			Return ResourceManager.GetString("_164", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1640() As String
		Get
			Return ResourceManager.GetString("_1640", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1641() As String
		Get
			Return ResourceManager.GetString("_1641", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1642() As String
		Get
			Return ResourceManager.GetString("_1642", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1643() As String
		Get
			Return ResourceManager.GetString("_1643", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1644() As String
		Get
			Return ResourceManager.GetString("_1644", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1645() As String
		Get
			Return ResourceManager.GetString("_1645", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1646() As String
		Get
			Return ResourceManager.GetString("_1646", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1647() As String
		Get
			Return ResourceManager.GetString("_1647", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1648() As String
		Get
			Return ResourceManager.GetString("_1648", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1649() As String
		Get
			Return ResourceManager.GetString("_1649", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _165() As String
		Get
			Return ResourceManager.GetString("_165", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1650() As String
		Get
			Return ResourceManager.GetString("_1650", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1651() As String
		Get
			Return ResourceManager.GetString("_1651", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1652() As String
		Get
			Return ResourceManager.GetString("_1652", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1653() As String
		Get
			Return ResourceManager.GetString("_1653", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1654() As String
		Get
			Return ResourceManager.GetString("_1654", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1655() As String
		Get
			Return ResourceManager.GetString("_1655", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1656() As String
		Get
			Return ResourceManager.GetString("_1656", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1657() As String
		Get
			Return ResourceManager.GetString("_1657", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1658() As String
		Get
			Return ResourceManager.GetString("_1658", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1659() As String
		Get
			Return ResourceManager.GetString("_1659", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _166() As String
		Get
			Return ResourceManager.GetString("_166", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1660() As String
		Get
			Return ResourceManager.GetString("_1660", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1661() As String
		Get
			Return ResourceManager.GetString("_1661", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1662() As String
		Get
			Return ResourceManager.GetString("_1662", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1663() As String
		Get
			Return ResourceManager.GetString("_1663", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1664() As String
		Get
			Return ResourceManager.GetString("_1664", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1665() As String
		Get
			Return ResourceManager.GetString("_1665", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1666() As String
		Get
			Return ResourceManager.GetString("_1666", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1667() As String
		Get
			Return ResourceManager.GetString("_1667", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1668() As String
		Get
			Return ResourceManager.GetString("_1668", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1669() As String
		Get
			Return ResourceManager.GetString("_1669", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _167() As String
		Get
			Return ResourceManager.GetString("_167", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1670() As String
		Get
			Return ResourceManager.GetString("_1670", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1671() As String
		Get
			Return ResourceManager.GetString("_1671", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1672() As String
		Get
			Return ResourceManager.GetString("_1672", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1673() As String
		Get
			Return ResourceManager.GetString("_1673", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1674() As String
		Get
			Return ResourceManager.GetString("_1674", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1675() As String
		Get
			Return ResourceManager.GetString("_1675", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1676() As String
		Get
			Return ResourceManager.GetString("_1676", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1677() As String
		Get
			Return ResourceManager.GetString("_1677", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1678() As String
		Get
			Return ResourceManager.GetString("_1678", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1679() As String
		Get
			Return ResourceManager.GetString("_1679", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1680() As String
		Get
			Return ResourceManager.GetString("_1680", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1681() As String
		Get
			Return ResourceManager.GetString("_1681", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1682() As String
		Get
			Return ResourceManager.GetString("_1682", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1683() As String
		Get
			Return ResourceManager.GetString("_1683", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1684() As String
		Get
			Return ResourceManager.GetString("_1684", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1685() As String
		Get
			Return ResourceManager.GetString("_1685", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1686() As String
		Get
			Return ResourceManager.GetString("_1686", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1687() As String
		Get
			Return ResourceManager.GetString("_1687", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1688() As String
		Get
			Return ResourceManager.GetString("_1688", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1689() As String
		Get
			Return ResourceManager.GetString("_1689", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _169() As String
		Get
			Return ResourceManager.GetString("_169", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1690() As String
		Get
			Return ResourceManager.GetString("_1690", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1691() As String
		Get
			Return ResourceManager.GetString("_1691", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1692() As String
		Get
			Return ResourceManager.GetString("_1692", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1693() As String
		Get
			Return ResourceManager.GetString("_1693", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1694() As String
		Get
			Return ResourceManager.GetString("_1694", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1695() As String
		Get
			Return ResourceManager.GetString("_1695", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1696() As String
		Get
			Return ResourceManager.GetString("_1696", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1697() As String
		Get
			Return ResourceManager.GetString("_1697", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1698() As String
		Get
			Return ResourceManager.GetString("_1698", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1699() As String
		Get
			Return ResourceManager.GetString("_1699", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _17() As String
		Get
			Return ResourceManager.GetString("_17", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _170() As String
		Get
			Return ResourceManager.GetString("_170", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1700() As String
		Get
			Return ResourceManager.GetString("_1700", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1701() As String
		Get
			Return ResourceManager.GetString("_1701", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1702() As String
		Get
			Return ResourceManager.GetString("_1702", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1703() As String
		Get
			Return ResourceManager.GetString("_1703", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1704() As String
		Get
			Return ResourceManager.GetString("_1704", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1705() As String
		Get
			Return ResourceManager.GetString("_1705", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1706() As String
		Get
			Return ResourceManager.GetString("_1706", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1707() As String
		Get
			Return ResourceManager.GetString("_1707", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1708() As String
		Get
			Return ResourceManager.GetString("_1708", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1709() As String
		Get
			Return ResourceManager.GetString("_1709", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _171() As String
		Get
			Return ResourceManager.GetString("_171", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1710() As String
		Get
			Return ResourceManager.GetString("_1710", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1711() As String
		Get
			Return ResourceManager.GetString("_1711", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1712() As String
		Get
			Return ResourceManager.GetString("_1712", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1713() As String
		Get
			Return ResourceManager.GetString("_1713", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1714() As String
		Get
			Return ResourceManager.GetString("_1714", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1715() As String
		Get
			Return ResourceManager.GetString("_1715", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1716() As String
		Get
			Return ResourceManager.GetString("_1716", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1717() As String
		Get
			Return ResourceManager.GetString("_1717", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1718() As String
		Get
			Return ResourceManager.GetString("_1718", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1719() As String
		Get
			Return ResourceManager.GetString("_1719", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _172() As String
		Get
			Return ResourceManager.GetString("_172", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1720() As String
		Get
			Return ResourceManager.GetString("_1720", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1721() As String
		Get
			Return ResourceManager.GetString("_1721", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1722() As String
		Get
			Return ResourceManager.GetString("_1722", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1723() As String
		Get
			Return ResourceManager.GetString("_1723", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1724() As String
		Get
			Return ResourceManager.GetString("_1724", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1725() As String
		Get
			Return ResourceManager.GetString("_1725", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1726() As String
		Get
			Return ResourceManager.GetString("_1726", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1727() As String
		Get
			Return ResourceManager.GetString("_1727", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1728() As String
		Get
			Return ResourceManager.GetString("_1728", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1729() As String
		Get
			Return ResourceManager.GetString("_1729", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _173() As String
		Get
			Return ResourceManager.GetString("_173", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1730() As String
		Get
			Return ResourceManager.GetString("_1730", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1731() As String
		Get
			Return ResourceManager.GetString("_1731", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1732() As String
		Get
			Return ResourceManager.GetString("_1732", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1733() As String
		Get
			Return ResourceManager.GetString("_1733", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1734() As String
		Get
			Return ResourceManager.GetString("_1734", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1735() As String
		Get
			Return ResourceManager.GetString("_1735", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1736() As String
		Get
			Return ResourceManager.GetString("_1736", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1737() As String
		Get
			Return ResourceManager.GetString("_1737", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1738() As String
		Get
			Return ResourceManager.GetString("_1738", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1739() As String
		Get
			Return ResourceManager.GetString("_1739", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _174() As String
		Get
			Return ResourceManager.GetString("_174", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1740() As String
		Get
			Return ResourceManager.GetString("_1740", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1741() As String
		Get
			Return ResourceManager.GetString("_1741", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1742() As String
		Get
			Return ResourceManager.GetString("_1742", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1743() As String
		Get
			Return ResourceManager.GetString("_1743", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1744() As String
		Get
			Return ResourceManager.GetString("_1744", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1745() As String
		Get
			Return ResourceManager.GetString("_1745", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1746() As String
		Get
			Return ResourceManager.GetString("_1746", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1747() As String
		Get
			Return ResourceManager.GetString("_1747", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1748() As String
		Get
			Return ResourceManager.GetString("_1748", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1749() As String
		Get
			Return ResourceManager.GetString("_1749", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _175() As String
		Get
			Return ResourceManager.GetString("_175", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1750() As String
		Get
			Return ResourceManager.GetString("_1750", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1751() As String
		Get
			Return ResourceManager.GetString("_1751", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1752() As String
		Get
			Return ResourceManager.GetString("_1752", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1753() As String
		Get
			Return ResourceManager.GetString("_1753", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1754() As String
		Get
			Return ResourceManager.GetString("_1754", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1755() As String
		Get
			Return ResourceManager.GetString("_1755", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1756() As String
		Get
			Return ResourceManager.GetString("_1756", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1757() As String
		Get
			Return ResourceManager.GetString("_1757", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1758() As String
		Get
			Return ResourceManager.GetString("_1758", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1759() As String
		Get
			Return ResourceManager.GetString("_1759", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _176() As String
		Get
			Return ResourceManager.GetString("_176", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1760() As String
		Get
			Return ResourceManager.GetString("_1760", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1761() As String
		Get
			Return ResourceManager.GetString("_1761", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1762() As String
		Get
			Return ResourceManager.GetString("_1762", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1763() As String
		Get
			Return ResourceManager.GetString("_1763", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1764() As String
		Get
			Return ResourceManager.GetString("_1764", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1765() As String
		Get
			Return ResourceManager.GetString("_1765", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1766() As String
		Get
			Return ResourceManager.GetString("_1766", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1767() As String
		Get
			Return ResourceManager.GetString("_1767", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1768() As String
		Get
			Return ResourceManager.GetString("_1768", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1769() As String
		Get
			Return ResourceManager.GetString("_1769", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _177() As String
		Get
			Return ResourceManager.GetString("_177", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1770() As String
		Get
			Return ResourceManager.GetString("_1770", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1771() As String
		Get
			Return ResourceManager.GetString("_1771", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1772() As String
		Get
			Return ResourceManager.GetString("_1772", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1773() As String
		Get
			Return ResourceManager.GetString("_1773", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1774() As String
		Get
			Return ResourceManager.GetString("_1774", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1775() As String
		Get
			Return ResourceManager.GetString("_1775", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1776() As String
		Get
			Return ResourceManager.GetString("_1776", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1777() As String
		Get
			Return ResourceManager.GetString("_1777", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1778() As String
		Get
			Return ResourceManager.GetString("_1778", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1779() As String
		Get
			Return ResourceManager.GetString("_1779", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _178() As String
		Get
			Return ResourceManager.GetString("_178", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1780() As String
		Get
			Return ResourceManager.GetString("_1780", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1781() As String
		Get
			Return ResourceManager.GetString("_1781", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1782() As String
		Get
			Return ResourceManager.GetString("_1782", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1783() As String
		Get
			Return ResourceManager.GetString("_1783", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1784() As String
		Get
			Return ResourceManager.GetString("_1784", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1785() As String
		Get
			Return ResourceManager.GetString("_1785", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1786() As String
		Get
			Return ResourceManager.GetString("_1786", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1787() As String
		Get
			Return ResourceManager.GetString("_1787", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1788() As String
		Get
			Return ResourceManager.GetString("_1788", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1789() As String
		Get
			Return ResourceManager.GetString("_1789", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _179() As String
		Get
			Return ResourceManager.GetString("_179", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1790() As String
		Get
			Return ResourceManager.GetString("_1790", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1791() As String
		Get
			Return ResourceManager.GetString("_1791", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1792() As String
		Get
			Return ResourceManager.GetString("_1792", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1793() As String
		Get
			Return ResourceManager.GetString("_1793", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1794() As String
		Get
			Return ResourceManager.GetString("_1794", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1795() As String
		Get
			Return ResourceManager.GetString("_1795", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1796() As String
		Get
			Return ResourceManager.GetString("_1796", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1797() As String
		Get
			Return ResourceManager.GetString("_1797", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1798() As String
		Get
			Return ResourceManager.GetString("_1798", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1799() As String
		Get
			Return ResourceManager.GetString("_1799", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _18() As String
		Get
			Return ResourceManager.GetString("_18", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _180() As String
		Get
			Return ResourceManager.GetString("_180", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1800() As String
		Get
			Return ResourceManager.GetString("_1800", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1801() As String
		Get
			Return ResourceManager.GetString("_1801", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1802() As String
		Get
			Return ResourceManager.GetString("_1802", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1803() As String
		Get
			Return ResourceManager.GetString("_1803", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1804() As String
		Get
			Return ResourceManager.GetString("_1804", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1805() As String
		Get
			Return ResourceManager.GetString("_1805", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1806() As String
		Get
			Return ResourceManager.GetString("_1806", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1807() As String
		Get
			Return ResourceManager.GetString("_1807", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1808() As String
		Get
			Return ResourceManager.GetString("_1808", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1809() As String
		Get
			Return ResourceManager.GetString("_1809", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _181() As String
		Get
			Return ResourceManager.GetString("_181", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1810() As String
		Get
			Return ResourceManager.GetString("_1810", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1811() As String
		Get
			Return ResourceManager.GetString("_1811", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1812() As String
		Get
			Return ResourceManager.GetString("_1812", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1813() As String
		Get
			Return ResourceManager.GetString("_1813", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1814() As String
		Get
			Return ResourceManager.GetString("_1814", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1815() As String
		Get
			Return ResourceManager.GetString("_1815", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1816() As String
		Get
			Return ResourceManager.GetString("_1816", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1817() As String
		Get
			Return ResourceManager.GetString("_1817", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1818() As String
		Get
			Return ResourceManager.GetString("_1818", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1819() As String
		Get
			Return ResourceManager.GetString("_1819", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1820() As String
		Get
			Return ResourceManager.GetString("_1820", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1821() As String
		Get
			Return ResourceManager.GetString("_1821", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1822() As String
		Get
			Return ResourceManager.GetString("_1822", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1823() As String
		Get
			Return ResourceManager.GetString("_1823", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1824() As String
		Get
			Return ResourceManager.GetString("_1824", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1825() As String
		Get
			Return ResourceManager.GetString("_1825", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1826() As String
		Get
			Return ResourceManager.GetString("_1826", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1827() As String
		Get
			Return ResourceManager.GetString("_1827", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1828() As String
		Get
			Return ResourceManager.GetString("_1828", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1829() As String
		Get
			Return ResourceManager.GetString("_1829", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _183() As String
		Get
			Return ResourceManager.GetString("_183", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1830() As String
		Get
			Return ResourceManager.GetString("_1830", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1831() As String
		Get
			Return ResourceManager.GetString("_1831", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1832() As String
		Get
			Return ResourceManager.GetString("_1832", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1833() As String
		Get
			Return ResourceManager.GetString("_1833", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1834() As String
		Get
			Return ResourceManager.GetString("_1834", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1835() As String
		Get
			Return ResourceManager.GetString("_1835", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1836() As String
		Get
			Return ResourceManager.GetString("_1836", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1837() As String
		Get
			Return ResourceManager.GetString("_1837", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1838() As String
		Get
			Return ResourceManager.GetString("_1838", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1839() As String
		Get
			Return ResourceManager.GetString("_1839", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1841() As String
		Get
			Return ResourceManager.GetString("_1841", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1843() As String
		Get
			Return ResourceManager.GetString("_1843", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1844() As String
		Get
			Return ResourceManager.GetString("_1844", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1845() As String
		Get
			Return ResourceManager.GetString("_1845", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1846() As String
		Get
			Return ResourceManager.GetString("_1846", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1847() As String
		Get
			Return ResourceManager.GetString("_1847", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1848() As String
		Get
			Return ResourceManager.GetString("_1848", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1849() As String
		Get
			Return ResourceManager.GetString("_1849", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _185() As String
		Get
			Return ResourceManager.GetString("_185", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1850() As String
		Get
			Return ResourceManager.GetString("_1850", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1851() As String
		Get
			Return ResourceManager.GetString("_1851", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1852() As String
		Get
			Return ResourceManager.GetString("_1852", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1853() As String
		Get
			Return ResourceManager.GetString("_1853", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1854() As String
		Get
			Return ResourceManager.GetString("_1854", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1855() As String
		Get
			Return ResourceManager.GetString("_1855", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _186() As String
		Get
			Return ResourceManager.GetString("_186", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1862() As String
		Get
			Return ResourceManager.GetString("_1862", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1863() As String
		Get
			Return ResourceManager.GetString("_1863", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1864() As String
		Get
			Return ResourceManager.GetString("_1864", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1865() As String
		Get
			Return ResourceManager.GetString("_1865", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1866() As String
		Get
			Return ResourceManager.GetString("_1866", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1867() As String
		Get
			Return ResourceManager.GetString("_1867", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1868() As String
		Get
			Return ResourceManager.GetString("_1868", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1869() As String
		Get
			Return ResourceManager.GetString("_1869", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _187() As String
		Get
			Return ResourceManager.GetString("_187", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1870() As String
		Get
			Return ResourceManager.GetString("_1870", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1871() As String
		Get
			Return ResourceManager.GetString("_1871", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1872() As String
		Get
			Return ResourceManager.GetString("_1872", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1873() As String
		Get
			Return ResourceManager.GetString("_1873", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1874() As String
		Get
			Return ResourceManager.GetString("_1874", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1875() As String
		Get
			Return ResourceManager.GetString("_1875", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1876() As String
		Get
			Return ResourceManager.GetString("_1876", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1877() As String
		Get
			Return ResourceManager.GetString("_1877", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1878() As String
		Get
			Return ResourceManager.GetString("_1878", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1879() As String
		Get
			Return ResourceManager.GetString("_1879", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _188() As String
		Get
			Return ResourceManager.GetString("_188", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1880() As String
		Get
			Return ResourceManager.GetString("_1880", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1881() As String
		Get
			Return ResourceManager.GetString("_1881", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1882() As String
		Get
			Return ResourceManager.GetString("_1882", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1883() As String
		Get
			Return ResourceManager.GetString("_1883", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1884() As String
		Get
			Return ResourceManager.GetString("_1884", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1885() As String
		Get
			Return ResourceManager.GetString("_1885", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1886() As String
		Get
			Return ResourceManager.GetString("_1886", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1887() As String
		Get
			Return ResourceManager.GetString("_1887", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1888() As String
		Get
			Return ResourceManager.GetString("_1888", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1889() As String
		Get
			Return ResourceManager.GetString("_1889", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1890() As String
		Get
			Return ResourceManager.GetString("_1890", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1891() As String
		Get
			Return ResourceManager.GetString("_1891", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1892() As String
		Get
			Return ResourceManager.GetString("_1892", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1893() As String
		Get
			Return ResourceManager.GetString("_1893", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1894() As String
		Get
			Return ResourceManager.GetString("_1894", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1895() As String
		Get
			Return ResourceManager.GetString("_1895", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1896() As String
		Get
			Return ResourceManager.GetString("_1896", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1897() As String
		Get
			Return ResourceManager.GetString("_1897", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1898() As String
		Get
			Return ResourceManager.GetString("_1898", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1899() As String
		Get
			Return ResourceManager.GetString("_1899", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _19() As String
		Get
			Return ResourceManager.GetString("_19", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _190() As String
		Get
			Return ResourceManager.GetString("_190", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1900() As String
		Get
			Return ResourceManager.GetString("_1900", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1901() As String
		Get
			Return ResourceManager.GetString("_1901", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1902() As String
		Get
			Return ResourceManager.GetString("_1902", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1903() As String
		Get
			Return ResourceManager.GetString("_1903", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1904() As String
		Get
			Return ResourceManager.GetString("_1904", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1905() As String
		Get
			Return ResourceManager.GetString("_1905", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1906() As String
		Get
			Return ResourceManager.GetString("_1906", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1907() As String
		Get
			Return ResourceManager.GetString("_1907", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1908() As String
		Get
			Return ResourceManager.GetString("_1908", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1909() As String
		Get
			Return ResourceManager.GetString("_1909", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _191() As String
		Get
			Return ResourceManager.GetString("_191", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1910() As String
		Get
			Return ResourceManager.GetString("_1910", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1911() As String
		Get
			Return ResourceManager.GetString("_1911", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1912() As String
		Get
			Return ResourceManager.GetString("_1912", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1913() As String
		Get
			Return ResourceManager.GetString("_1913", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1914() As String
		Get
			Return ResourceManager.GetString("_1914", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1915() As String
		Get
			Return ResourceManager.GetString("_1915", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1916() As String
		Get
			Return ResourceManager.GetString("_1916", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1917() As String
		Get
			Return ResourceManager.GetString("_1917", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1918() As String
		Get
			Return ResourceManager.GetString("_1918", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1919() As String
		Get
			Return ResourceManager.GetString("_1919", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _192() As String
		Get
			Return ResourceManager.GetString("_192", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1920() As String
		Get
			Return ResourceManager.GetString("_1920", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1921() As String
		Get
			Return ResourceManager.GetString("_1921", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1922() As String
		Get
			Return ResourceManager.GetString("_1922", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1923() As String
		Get
			Return ResourceManager.GetString("_1923", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1924() As String
		Get
			Return ResourceManager.GetString("_1924", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1925() As String
		Get
			Return ResourceManager.GetString("_1925", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1926() As String
		Get
			Return ResourceManager.GetString("_1926", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1927() As String
		Get
			Return ResourceManager.GetString("_1927", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1928() As String
		Get
			Return ResourceManager.GetString("_1928", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1929() As String
		Get
			Return ResourceManager.GetString("_1929", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _193() As String
		Get
			Return ResourceManager.GetString("_193", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1930() As String
		Get
			Return ResourceManager.GetString("_1930", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1931() As String
		Get
			Return ResourceManager.GetString("_1931", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1932() As String
		Get
			Return ResourceManager.GetString("_1932", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1933() As String
		Get
			Return ResourceManager.GetString("_1933", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1934() As String
		Get
			Return ResourceManager.GetString("_1934", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1935() As String
		Get
			Return ResourceManager.GetString("_1935", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1936() As String
		Get
			Return ResourceManager.GetString("_1936", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1937() As String
		Get
			Return ResourceManager.GetString("_1937", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1938() As String
		Get
			Return ResourceManager.GetString("_1938", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1939() As String
		Get
			Return ResourceManager.GetString("_1939", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _194() As String
		Get
			Return ResourceManager.GetString("_194", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1940() As String
		Get
			Return ResourceManager.GetString("_1940", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1941() As String
		Get
			Return ResourceManager.GetString("_1941", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1942() As String
		Get
			Return ResourceManager.GetString("_1942", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1943() As String
		Get
			Return ResourceManager.GetString("_1943", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1944() As String
		Get
			Return ResourceManager.GetString("_1944", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1945() As String
		Get
			Return ResourceManager.GetString("_1945", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1946() As String
		Get
			Return ResourceManager.GetString("_1946", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1947() As String
		Get
			Return ResourceManager.GetString("_1947", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1948() As String
		Get
			Return ResourceManager.GetString("_1948", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1949() As String
		Get
			Return ResourceManager.GetString("_1949", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _195() As String
		Get
			Return ResourceManager.GetString("_195", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1950() As String
		Get
			Return ResourceManager.GetString("_1950", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1951() As String
		Get
			Return ResourceManager.GetString("_1951", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1952() As String
		Get
			Return ResourceManager.GetString("_1952", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1953() As String
		Get
			Return ResourceManager.GetString("_1953", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1954() As String
		Get
			Return ResourceManager.GetString("_1954", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1955() As String
		Get
			Return ResourceManager.GetString("_1955", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1956() As String
		Get
			Return ResourceManager.GetString("_1956", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1957() As String
		Get
			Return ResourceManager.GetString("_1957", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1958() As String
		Get
			Return ResourceManager.GetString("_1958", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1959() As String
		Get
			Return ResourceManager.GetString("_1959", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1960() As String
		Get
			Return ResourceManager.GetString("_1960", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1961() As String
		Get
			Return ResourceManager.GetString("_1961", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1962() As String
		Get
			Return ResourceManager.GetString("_1962", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1963() As String
		Get
			Return ResourceManager.GetString("_1963", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1964() As String
		Get
			Return ResourceManager.GetString("_1964", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1965() As String
		Get
			Return ResourceManager.GetString("_1965", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1966() As String
		Get
			Return ResourceManager.GetString("_1966", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1967() As String
		Get
			Return ResourceManager.GetString("_1967", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1968() As String
		Get
			Return ResourceManager.GetString("_1968", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1969() As String
		Get
			Return ResourceManager.GetString("_1969", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1970() As String
		Get
			Return ResourceManager.GetString("_1970", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1971() As String
		Get
			Return ResourceManager.GetString("_1971", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1972() As String
		Get
			Return ResourceManager.GetString("_1972", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1973() As String
		Get
			Return ResourceManager.GetString("_1973", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1974() As String
		Get
			Return ResourceManager.GetString("_1974", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1975() As String
		Get
			Return ResourceManager.GetString("_1975", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1976() As String
		Get
			Return ResourceManager.GetString("_1976", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1977() As String
		Get
			Return ResourceManager.GetString("_1977", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1978() As String
		Get
			Return ResourceManager.GetString("_1978", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1979() As String
		Get
			Return ResourceManager.GetString("_1979", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1980() As String
		Get
			Return ResourceManager.GetString("_1980", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1981() As String
		Get
			Return ResourceManager.GetString("_1981", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1982() As String
		Get
			Return ResourceManager.GetString("_1982", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1983() As String
		Get
			Return ResourceManager.GetString("_1983", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1984() As String
		Get
			Return ResourceManager.GetString("_1984", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1985() As String
		Get
			Return ResourceManager.GetString("_1985", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1986() As String
		Get
			Return ResourceManager.GetString("_1986", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1987() As String
		Get
			Return ResourceManager.GetString("_1987", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1988() As String
		Get
			Return ResourceManager.GetString("_1988", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1989() As String
		Get
			Return ResourceManager.GetString("_1989", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1990() As String
		Get
			Return ResourceManager.GetString("_1990", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1991() As String
		Get
			Return ResourceManager.GetString("_1991", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1992() As String
		Get
			Return ResourceManager.GetString("_1992", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1993() As String
		Get
			Return ResourceManager.GetString("_1993", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1994() As String
		Get
			Return ResourceManager.GetString("_1994", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1995() As String
		Get
			Return ResourceManager.GetString("_1995", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1996() As String
		Get
			Return ResourceManager.GetString("_1996", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1997() As String
		Get
			Return ResourceManager.GetString("_1997", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1998() As String
		Get
			Return ResourceManager.GetString("_1998", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _1999() As String
		Get
			Return ResourceManager.GetString("_1999", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _2() As String
		Get
			Return ResourceManager.GetString("_2", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _2000() As String
		Get
			Return ResourceManager.GetString("_2000", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _2001() As String
		Get
			Return ResourceManager.GetString("_2001", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _2002() As String
		Get
			Return ResourceManager.GetString("_2002", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _2003() As String
		Get
			Return ResourceManager.GetString("_2003", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _2004() As String
		Get
			Return ResourceManager.GetString("_2004", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _2005() As String
		Get
			Return ResourceManager.GetString("_2005", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _2006() As String
		Get
			Return ResourceManager.GetString("_2006", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _2007() As String
		Get
			Return ResourceManager.GetString("_2007", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _2008() As String
		Get
			Return ResourceManager.GetString("_2008", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _2009() As String
		Get
			Return ResourceManager.GetString("_2009", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _201() As String
		Get
			Return ResourceManager.GetString("_201", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _2010() As String
		Get
			Return ResourceManager.GetString("_2010", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _2011() As String
		Get
			Return ResourceManager.GetString("_2011", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _2012() As String
		Get
			Return ResourceManager.GetString("_2012", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _2013() As String
		Get
			Return ResourceManager.GetString("_2013", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _2014() As String
		Get
			Return ResourceManager.GetString("_2014", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _2015() As String
		Get
			Return ResourceManager.GetString("_2015", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _2016() As String
		Get
			Return ResourceManager.GetString("_2016", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _2017() As String
		Get
			Return ResourceManager.GetString("_2017", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _2018() As String
		Get
			Return ResourceManager.GetString("_2018", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _2019() As String
		Get
			Return ResourceManager.GetString("_2019", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _202() As String
		Get
			Return ResourceManager.GetString("_202", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _204() As String
		Get
			Return ResourceManager.GetString("_204", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _205() As String
		Get
			Return ResourceManager.GetString("_205", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _206() As String
		Get
			Return ResourceManager.GetString("_206", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _207() As String
		Get
			Return ResourceManager.GetString("_207", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _208() As String
		Get
			Return ResourceManager.GetString("_208", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _209() As String
		Get
			Return ResourceManager.GetString("_209", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _210() As String
		Get
			Return ResourceManager.GetString("_210", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _211() As String
		Get
			Return ResourceManager.GetString("_211", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _212() As String
		Get
			Return ResourceManager.GetString("_212", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _213() As String
		Get
			Return ResourceManager.GetString("_213", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _216() As String
		Get
			Return ResourceManager.GetString("_216", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _220() As String
		Get
			Return ResourceManager.GetString("_220", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _221() As String
		Get
			Return ResourceManager.GetString("_221", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _222() As String
		Get
			Return ResourceManager.GetString("_222", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _223() As String
		Get
			Return ResourceManager.GetString("_223", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _224() As String
		Get
			Return ResourceManager.GetString("_224", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _225() As String
		Get
			Return ResourceManager.GetString("_225", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _226() As String
		Get
			Return ResourceManager.GetString("_226", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _227() As String
		Get
			Return ResourceManager.GetString("_227", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _228() As String
		Get
			Return ResourceManager.GetString("_228", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _230() As String
		Get
			Return ResourceManager.GetString("_230", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _232() As String
		Get
			Return ResourceManager.GetString("_232", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _233() As String
		Get
			Return ResourceManager.GetString("_233", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _234() As String
		Get
			Return ResourceManager.GetString("_234", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _235() As String
		Get
			Return ResourceManager.GetString("_235", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _236() As String
		Get
			Return ResourceManager.GetString("_236", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _237() As String
		Get
			Return ResourceManager.GetString("_237", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _238() As String
		Get
			Return ResourceManager.GetString("_238", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _239() As String
		Get
			Return ResourceManager.GetString("_239", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _240() As String
		Get
			Return ResourceManager.GetString("_240", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _241() As String
		Get
			Return ResourceManager.GetString("_241", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _242() As String
		Get
			Return ResourceManager.GetString("_242", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _243() As String
		Get
			Return ResourceManager.GetString("_243", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _244() As String
		Get
			Return ResourceManager.GetString("_244", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _245() As String
		Get
			Return ResourceManager.GetString("_245", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _246() As String
		Get
			Return ResourceManager.GetString("_246", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _247() As String
		Get
			Return ResourceManager.GetString("_247", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _248() As String
		Get
			Return ResourceManager.GetString("_248", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _249() As String
		Get
			Return ResourceManager.GetString("_249", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _250() As String
		Get
			Return ResourceManager.GetString("_250", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _251() As String
		Get
			Return ResourceManager.GetString("_251", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _252() As String
		Get
			Return ResourceManager.GetString("_252", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _253() As String
		Get
			Return ResourceManager.GetString("_253", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _254() As String
		Get
			Return ResourceManager.GetString("_254", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _255() As String
		Get
			Return ResourceManager.GetString("_255", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _257() As String
		Get
			Return ResourceManager.GetString("_257", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _258() As String
		Get
			Return ResourceManager.GetString("_258", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _259() As String
		Get
			Return ResourceManager.GetString("_259", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _260() As String
		Get
			Return ResourceManager.GetString("_260", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _265() As String
		Get
			Return ResourceManager.GetString("_265", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _266() As String
		Get
			Return ResourceManager.GetString("_266", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _267() As String
		Get
			Return ResourceManager.GetString("_267", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _268() As String
		Get
			Return ResourceManager.GetString("_268", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _269() As String
		Get
			Return ResourceManager.GetString("_269", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _270() As String
		Get
			Return ResourceManager.GetString("_270", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _273() As String
		Get
			Return ResourceManager.GetString("_273", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _276() As String
		Get
			Return ResourceManager.GetString("_276", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _277() As String
		Get
			Return ResourceManager.GetString("_277", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _278() As String
		Get
			Return ResourceManager.GetString("_278", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _279() As String
		Get
			Return ResourceManager.GetString("_279", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _280() As String
		Get
			Return ResourceManager.GetString("_280", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _293() As String
		Get
			Return ResourceManager.GetString("_293", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _296() As String
		Get
			Return ResourceManager.GetString("_296", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _297() As String
		Get
			Return ResourceManager.GetString("_297", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _298() As String
		Get
			Return ResourceManager.GetString("_298", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _299() As String
		Get
			Return ResourceManager.GetString("_299", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _3() As String
		Get
			Return ResourceManager.GetString("_3", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _300() As String
		Get
			Return ResourceManager.GetString("_300", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _301() As String
		Get
			Return ResourceManager.GetString("_301", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _302() As String
		Get
			Return ResourceManager.GetString("_302", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _303() As String
		Get
			Return ResourceManager.GetString("_303", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _304() As String
		Get
			Return ResourceManager.GetString("_304", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _305() As String
		Get
			Return ResourceManager.GetString("_305", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _306() As String
		Get
			Return ResourceManager.GetString("_306", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _307() As String
		Get
			Return ResourceManager.GetString("_307", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _308() As String
		Get
			Return ResourceManager.GetString("_308", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _309() As String
		Get
			Return ResourceManager.GetString("_309", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _310() As String
		Get
			Return ResourceManager.GetString("_310", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _311() As String
		Get
			Return ResourceManager.GetString("_311", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _312() As String
		Get
			Return ResourceManager.GetString("_312", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _313() As String
		Get
			Return ResourceManager.GetString("_313", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _314() As String
		Get
			Return ResourceManager.GetString("_314", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _315() As String
		Get
			Return ResourceManager.GetString("_315", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _316() As String
		Get
			Return ResourceManager.GetString("_316", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _317() As String
		Get
			Return ResourceManager.GetString("_317", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _318() As String
		Get
			Return ResourceManager.GetString("_318", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _319() As String
		Get
			Return ResourceManager.GetString("_319", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _320() As String
		Get
			Return ResourceManager.GetString("_320", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _322() As String
		Get
			Return ResourceManager.GetString("_322", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _325() As String
		Get
			Return ResourceManager.GetString("_325", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _326() As String
		Get
			Return ResourceManager.GetString("_326", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _327() As String
		Get
			Return ResourceManager.GetString("_327", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _328() As String
		Get
			Return ResourceManager.GetString("_328", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _329() As String
		Get
			Return ResourceManager.GetString("_329", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _33() As String
		Get
			Return ResourceManager.GetString("_33", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _330() As String
		Get
			Return ResourceManager.GetString("_330", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _331() As String
		Get
			Return ResourceManager.GetString("_331", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _332() As String
		Get
			Return ResourceManager.GetString("_332", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _333() As String
		Get
			Return ResourceManager.GetString("_333", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _334() As String
		Get
			Return ResourceManager.GetString("_334", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _335() As String
		Get
			Return ResourceManager.GetString("_335", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _336() As String
		Get
			Return ResourceManager.GetString("_336", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _337() As String
		Get
			Return ResourceManager.GetString("_337", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _338() As String
		Get
			Return ResourceManager.GetString("_338", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _339() As String
		Get
			Return ResourceManager.GetString("_339", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _34() As String
		Get
			Return ResourceManager.GetString("_34", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _340() As String
		Get
			Return ResourceManager.GetString("_340", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _341() As String
		Get
			Return ResourceManager.GetString("_341", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _342() As String
		Get
			Return ResourceManager.GetString("_342", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _343() As String
		Get
			Return ResourceManager.GetString("_343", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _345() As String
		Get
			Return ResourceManager.GetString("_345", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _348() As String
		Get
			Return ResourceManager.GetString("_348", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _349() As String
		Get
			Return ResourceManager.GetString("_349", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _35() As String
		Get
			Return ResourceManager.GetString("_35", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _350() As String
		Get
			Return ResourceManager.GetString("_350", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _352() As String
		Get
			Return ResourceManager.GetString("_352", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _354() As String
		Get
			Return ResourceManager.GetString("_354", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _355() As String
		Get
			Return ResourceManager.GetString("_355", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _356() As String
		Get
			Return ResourceManager.GetString("_356", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _357() As String
		Get
			Return ResourceManager.GetString("_357", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _359() As String
		Get
			Return ResourceManager.GetString("_359", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _36() As String
		Get
			Return ResourceManager.GetString("_36", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _360() As String
		Get
			Return ResourceManager.GetString("_360", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _361() As String
		Get
			Return ResourceManager.GetString("_361", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _362() As String
		Get
			Return ResourceManager.GetString("_362", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _363() As String
		Get
			Return ResourceManager.GetString("_363", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _364() As String
		Get
			Return ResourceManager.GetString("_364", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _365() As String
		Get
			Return ResourceManager.GetString("_365", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _366() As String
		Get
			Return ResourceManager.GetString("_366", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _367() As String
		Get
			Return ResourceManager.GetString("_367", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _369() As String
		Get
			Return ResourceManager.GetString("_369", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _37() As String
		Get
			Return ResourceManager.GetString("_37", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _370() As String
		Get
			Return ResourceManager.GetString("_370", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _371() As String
		Get
			Return ResourceManager.GetString("_371", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _372() As String
		Get
			Return ResourceManager.GetString("_372", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _373() As String
		Get
			Return ResourceManager.GetString("_373", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _374() As String
		Get
			Return ResourceManager.GetString("_374", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _375() As String
		Get
			Return ResourceManager.GetString("_375", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _376() As String
		Get
			Return ResourceManager.GetString("_376", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _377() As String
		Get
			Return ResourceManager.GetString("_377", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _378() As String
		Get
			Return ResourceManager.GetString("_378", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _379() As String
		Get
			Return ResourceManager.GetString("_379", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _38() As String
		Get
			Return ResourceManager.GetString("_38", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _380() As String
		Get
			Return ResourceManager.GetString("_380", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _382() As String
		Get
			Return ResourceManager.GetString("_382", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _383() As String
		Get
			Return ResourceManager.GetString("_383", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _384() As String
		Get
			Return ResourceManager.GetString("_384", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _386() As String
		Get
			Return ResourceManager.GetString("_386", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _387() As String
		Get
			Return ResourceManager.GetString("_387", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _388() As String
		Get
			Return ResourceManager.GetString("_388", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _39() As String
		Get
			Return ResourceManager.GetString("_39", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _390() As String
		Get
			Return ResourceManager.GetString("_390", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _391() As String
		Get
			Return ResourceManager.GetString("_391", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _392() As String
		Get
			Return ResourceManager.GetString("_392", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _393() As String
		Get
			Return ResourceManager.GetString("_393", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _394() As String
		Get
			Return ResourceManager.GetString("_394", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _395() As String
		Get
			Return ResourceManager.GetString("_395", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _396() As String
		Get
			Return ResourceManager.GetString("_396", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _397() As String
		Get
			Return ResourceManager.GetString("_397", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _398() As String
		Get
			Return ResourceManager.GetString("_398", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _399() As String
		Get
			Return ResourceManager.GetString("_399", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _4() As String
		Get
			Return ResourceManager.GetString("_4", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _40() As String
		Get
			Return ResourceManager.GetString("_40", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _400() As String
		Get
			Return ResourceManager.GetString("_400", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _401() As String
		Get
			Return ResourceManager.GetString("_401", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _402() As String
		Get
			Return ResourceManager.GetString("_402", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _403() As String
		Get
			Return ResourceManager.GetString("_403", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _404() As String
		Get
			Return ResourceManager.GetString("_404", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _405() As String
		Get
			Return ResourceManager.GetString("_405", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _406() As String
		Get
			Return ResourceManager.GetString("_406", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _407() As String
		Get
			Return ResourceManager.GetString("_407", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _408() As String
		Get
			Return ResourceManager.GetString("_408", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _409() As String
		Get
			Return ResourceManager.GetString("_409", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _41() As String
		Get
			Return ResourceManager.GetString("_41", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _410() As String
		Get
			Return ResourceManager.GetString("_410", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _411() As String
		Get
			Return ResourceManager.GetString("_411", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _412() As String
		Get
			Return ResourceManager.GetString("_412", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _414() As String
		Get
			Return ResourceManager.GetString("_414", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _415() As String
		Get
			Return ResourceManager.GetString("_415", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _416() As String
		Get
			Return ResourceManager.GetString("_416", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _417() As String
		Get
			Return ResourceManager.GetString("_417", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _418() As String
		Get
			Return ResourceManager.GetString("_418", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _419() As String
		Get
			Return ResourceManager.GetString("_419", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _42() As String
		Get
			Return ResourceManager.GetString("_42", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _421() As String
		Get
			Return ResourceManager.GetString("_421", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _422() As String
		Get
			Return ResourceManager.GetString("_422", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _423() As String
		Get
			Return ResourceManager.GetString("_423", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _424() As String
		Get
			Return ResourceManager.GetString("_424", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _426() As String
		Get
			Return ResourceManager.GetString("_426", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _427() As String
		Get
			Return ResourceManager.GetString("_427", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _428() As String
		Get
			Return ResourceManager.GetString("_428", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _43() As String
		Get
			Return ResourceManager.GetString("_43", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _430() As String
		Get
			Return ResourceManager.GetString("_430", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _431() As String
		Get
			Return ResourceManager.GetString("_431", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _432() As String
		Get
			Return ResourceManager.GetString("_432", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _434() As String
		Get
			Return ResourceManager.GetString("_434", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _438() As String
		Get
			Return ResourceManager.GetString("_438", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _44() As String
		Get
			Return ResourceManager.GetString("_44", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _441() As String
		Get
			Return ResourceManager.GetString("_441", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _443() As String
		Get
			Return ResourceManager.GetString("_443", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _444() As String
		Get
			Return ResourceManager.GetString("_444", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _445() As String
		Get
			Return ResourceManager.GetString("_445", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _446() As String
		Get
			Return ResourceManager.GetString("_446", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _447() As String
		Get
			Return ResourceManager.GetString("_447", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _448() As String
		Get
			Return ResourceManager.GetString("_448", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _449() As String
		Get
			Return ResourceManager.GetString("_449", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _45() As String
		Get
			Return ResourceManager.GetString("_45", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _450() As String
		Get
			Return ResourceManager.GetString("_450", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _451() As String
		Get
			Return ResourceManager.GetString("_451", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _452() As String
		Get
			Return ResourceManager.GetString("_452", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _453() As String
		Get
			Return ResourceManager.GetString("_453", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _454() As String
		Get
			Return ResourceManager.GetString("_454", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _455() As String
		Get
			Return ResourceManager.GetString("_455", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _456() As String
		Get
			Return ResourceManager.GetString("_456", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _457() As String
		Get
			Return ResourceManager.GetString("_457", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _458() As String
		Get
			Return ResourceManager.GetString("_458", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _459() As String
		Get
			Return ResourceManager.GetString("_459", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _46() As String
		Get
			Return ResourceManager.GetString("_46", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _460() As String
		Get
			Return ResourceManager.GetString("_460", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _461() As String
		Get
			Return ResourceManager.GetString("_461", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _462() As String
		Get
			Return ResourceManager.GetString("_462", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _463() As String
		Get
			Return ResourceManager.GetString("_463", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _464() As String
		Get
			Return ResourceManager.GetString("_464", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _465() As String
		Get
			Return ResourceManager.GetString("_465", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _466() As String
		Get
			Return ResourceManager.GetString("_466", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _467() As String
		Get
			Return ResourceManager.GetString("_467", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _468() As String
		Get
			Return ResourceManager.GetString("_468", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _469() As String
		Get
			Return ResourceManager.GetString("_469", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _47() As String
		Get
			Return ResourceManager.GetString("_47", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _470() As String
		Get
			Return ResourceManager.GetString("_470", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _471() As String
		Get
			Return ResourceManager.GetString("_471", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _472() As String
		Get
			Return ResourceManager.GetString("_472", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _473() As String
		Get
			Return ResourceManager.GetString("_473", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _474() As String
		Get
			Return ResourceManager.GetString("_474", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _475() As String
		Get
			Return ResourceManager.GetString("_475", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _476() As String
		Get
			Return ResourceManager.GetString("_476", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _477() As String
		Get
			Return ResourceManager.GetString("_477", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _478() As String
		Get
			Return ResourceManager.GetString("_478", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _479() As String
		Get
			Return ResourceManager.GetString("_479", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _480() As String
		Get
			Return ResourceManager.GetString("_480", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _481() As String
		Get
			Return ResourceManager.GetString("_481", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _482() As String
		Get
			Return ResourceManager.GetString("_482", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _483() As String
		Get
			Return ResourceManager.GetString("_483", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _484() As String
		Get
			Return ResourceManager.GetString("_484", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _485() As String
		Get
			Return ResourceManager.GetString("_485", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _486() As String
		Get
			Return ResourceManager.GetString("_486", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _487() As String
		Get
			Return ResourceManager.GetString("_487", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _488() As String
		Get
			Return ResourceManager.GetString("_488", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _489() As String
		Get
			Return ResourceManager.GetString("_489", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _49() As String
		Get
			Return ResourceManager.GetString("_49", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _490() As String
		Get
			Return ResourceManager.GetString("_490", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _491() As String
		Get
			Return ResourceManager.GetString("_491", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _492() As String
		Get
			Return ResourceManager.GetString("_492", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _493() As String
		Get
			Return ResourceManager.GetString("_493", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _494() As String
		Get
			Return ResourceManager.GetString("_494", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _495() As String
		Get
			Return ResourceManager.GetString("_495", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _496() As String
		Get
			Return ResourceManager.GetString("_496", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _497() As String
		Get
			Return ResourceManager.GetString("_497", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _498() As String
		Get
			Return ResourceManager.GetString("_498", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _499() As String
		Get
			Return ResourceManager.GetString("_499", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _5() As String
		Get
			Return ResourceManager.GetString("_5", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _50() As String
		Get
			Return ResourceManager.GetString("_50", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _501() As String
		Get
			Return ResourceManager.GetString("_501", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _502() As String
		Get
			Return ResourceManager.GetString("_502", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _503() As String
		Get
			Return ResourceManager.GetString("_503", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _504() As String
		Get
			Return ResourceManager.GetString("_504", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _505() As String
		Get
			Return ResourceManager.GetString("_505", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _506() As String
		Get
			Return ResourceManager.GetString("_506", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _507() As String
		Get
			Return ResourceManager.GetString("_507", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _508() As String
		Get
			Return ResourceManager.GetString("_508", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _509() As String
		Get
			Return ResourceManager.GetString("_509", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _51() As String
		Get
			Return ResourceManager.GetString("_51", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _510() As String
		Get
			Return ResourceManager.GetString("_510", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _511() As String
		Get
			Return ResourceManager.GetString("_511", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _512() As String
		Get
			Return ResourceManager.GetString("_512", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _513() As String
		Get
			Return ResourceManager.GetString("_513", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _514() As String
		Get
			Return ResourceManager.GetString("_514", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _515() As String
		Get
			Return ResourceManager.GetString("_515", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _516() As String
		Get
			Return ResourceManager.GetString("_516", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _519() As String
		Get
			Return ResourceManager.GetString("_519", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _52() As String
		Get
			Return ResourceManager.GetString("_52", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _523() As String
		Get
			Return ResourceManager.GetString("_523", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _526() As String
		Get
			Return ResourceManager.GetString("_526", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _527() As String
		Get
			Return ResourceManager.GetString("_527", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _53() As String
		Get
			Return ResourceManager.GetString("_53", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _530() As String
		Get
			Return ResourceManager.GetString("_530", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _531() As String
		Get
			Return ResourceManager.GetString("_531", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _532() As String
		Get
			Return ResourceManager.GetString("_532", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _533() As String
		Get
			Return ResourceManager.GetString("_533", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _534() As String
		Get
			Return ResourceManager.GetString("_534", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _535() As String
		Get
			Return ResourceManager.GetString("_535", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _536() As String
		Get
			Return ResourceManager.GetString("_536", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _537() As String
		Get
			Return ResourceManager.GetString("_537", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _538() As String
		Get
			Return ResourceManager.GetString("_538", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _539() As String
		Get
			Return ResourceManager.GetString("_539", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _54() As String
		Get
			Return ResourceManager.GetString("_54", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _540() As String
		Get
			Return ResourceManager.GetString("_540", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _541() As String
		Get
			Return ResourceManager.GetString("_541", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _542() As String
		Get
			Return ResourceManager.GetString("_542", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _543() As String
		Get
			Return ResourceManager.GetString("_543", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _544() As String
		Get
			Return ResourceManager.GetString("_544", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _545() As String
		Get
			Return ResourceManager.GetString("_545", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _546() As String
		Get
			Return ResourceManager.GetString("_546", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _547() As String
		Get
			Return ResourceManager.GetString("_547", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _548() As String
		Get
			Return ResourceManager.GetString("_548", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _549() As String
		Get
			Return ResourceManager.GetString("_549", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _55() As String
		Get
			Return ResourceManager.GetString("_55", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _550() As String
		Get
			Return ResourceManager.GetString("_550", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _551() As String
		Get
			Return ResourceManager.GetString("_551", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _552() As String
		Get
			Return ResourceManager.GetString("_552", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _553() As String
		Get
			Return ResourceManager.GetString("_553", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _554() As String
		Get
			Return ResourceManager.GetString("_554", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _555() As String
		Get
			Return ResourceManager.GetString("_555", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _556() As String
		Get
			Return ResourceManager.GetString("_556", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _557() As String
		Get
			Return ResourceManager.GetString("_557", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _558() As String
		Get
			Return ResourceManager.GetString("_558", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _559() As String
		Get
			Return ResourceManager.GetString("_559", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _56() As String
		Get
			Return ResourceManager.GetString("_56", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _560() As String
		Get
			Return ResourceManager.GetString("_560", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _561() As String
		Get
			Return ResourceManager.GetString("_561", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _562() As String
		Get
			Return ResourceManager.GetString("_562", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _565() As String
		Get
			Return ResourceManager.GetString("_565", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _566() As String
		Get
			Return ResourceManager.GetString("_566", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _567() As String
		Get
			Return ResourceManager.GetString("_567", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _568() As String
		Get
			Return ResourceManager.GetString("_568", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _57() As String
		Get
			Return ResourceManager.GetString("_57", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _570() As String
		Get
			Return ResourceManager.GetString("_570", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _571() As String
		Get
			Return ResourceManager.GetString("_571", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _573() As String
		Get
			Return ResourceManager.GetString("_573", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _574() As String
		Get
			Return ResourceManager.GetString("_574", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _575() As String
		Get
			Return ResourceManager.GetString("_575", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _576() As String
		Get
			Return ResourceManager.GetString("_576", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _577() As String
		Get
			Return ResourceManager.GetString("_577", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _578() As String
		Get
			Return ResourceManager.GetString("_578", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _58() As String
		Get
			Return ResourceManager.GetString("_58", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _580() As String
		Get
			Return ResourceManager.GetString("_580", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _584() As String
		Get
			Return ResourceManager.GetString("_584", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _585() As String
		Get
			Return ResourceManager.GetString("_585", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _586() As String
		Get
			Return ResourceManager.GetString("_586", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _587() As String
		Get
			Return ResourceManager.GetString("_587", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _589() As String
		Get
			Return ResourceManager.GetString("_589", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _59() As String
		Get
			Return ResourceManager.GetString("_59", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _590() As String
		Get
			Return ResourceManager.GetString("_590", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _591() As String
		Get
			Return ResourceManager.GetString("_591", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _592() As String
		Get
			Return ResourceManager.GetString("_592", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _593() As String
		Get
			Return ResourceManager.GetString("_593", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _594() As String
		Get
			Return ResourceManager.GetString("_594", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _595() As String
		Get
			Return ResourceManager.GetString("_595", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _596() As String
		Get
			Return ResourceManager.GetString("_596", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _597() As String
		Get
			Return ResourceManager.GetString("_597", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _598() As String
		Get
			Return ResourceManager.GetString("_598", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _599() As String
		Get
			Return ResourceManager.GetString("_599", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _6() As String
		Get
			Return ResourceManager.GetString("_6", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _600() As String
		Get
			Return ResourceManager.GetString("_600", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _604() As String
		Get
			Return ResourceManager.GetString("_604", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _605() As String
		Get
			Return ResourceManager.GetString("_605", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _606() As String
		Get
			Return ResourceManager.GetString("_606", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _607() As String
		Get
			Return ResourceManager.GetString("_607", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _608() As String
		Get
			Return ResourceManager.GetString("_608", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _609() As String
		Get
			Return ResourceManager.GetString("_609", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _610() As String
		Get
			Return ResourceManager.GetString("_610", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _613() As String
		Get
			Return ResourceManager.GetString("_613", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _615() As String
		Get
			Return ResourceManager.GetString("_615", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _616() As String
		Get
			Return ResourceManager.GetString("_616", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _617() As String
		Get
			Return ResourceManager.GetString("_617", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _618() As String
		Get
			Return ResourceManager.GetString("_618", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _62() As String
		Get
			Return ResourceManager.GetString("_62", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _620() As String
		Get
			Return ResourceManager.GetString("_620", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _621() As String
		Get
			Return ResourceManager.GetString("_621", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _622() As String
		Get
			Return ResourceManager.GetString("_622", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _623() As String
		Get
			Return ResourceManager.GetString("_623", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _624() As String
		Get
			Return ResourceManager.GetString("_624", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _625() As String
		Get
			Return ResourceManager.GetString("_625", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _626() As String
		Get
			Return ResourceManager.GetString("_626", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _627() As String
		Get
			Return ResourceManager.GetString("_627", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _629() As String
		Get
			Return ResourceManager.GetString("_629", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _63() As String
		Get
			Return ResourceManager.GetString("_63", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _630() As String
		Get
			Return ResourceManager.GetString("_630", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _632() As String
		Get
			Return ResourceManager.GetString("_632", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _633() As String
		Get
			Return ResourceManager.GetString("_633", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _634() As String
		Get
			Return ResourceManager.GetString("_634", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _637() As String
		Get
			Return ResourceManager.GetString("_637", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _638() As String
		Get
			Return ResourceManager.GetString("_638", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _639() As String
		Get
			Return ResourceManager.GetString("_639", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _640() As String
		Get
			Return ResourceManager.GetString("_640", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _641() As String
		Get
			Return ResourceManager.GetString("_641", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _642() As String
		Get
			Return ResourceManager.GetString("_642", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _643() As String
		Get
			Return ResourceManager.GetString("_643", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _644() As String
		Get
			Return ResourceManager.GetString("_644", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _647() As String
		Get
			Return ResourceManager.GetString("_647", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _648() As String
		Get
			Return ResourceManager.GetString("_648", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _65() As String
		Get
			Return ResourceManager.GetString("_65", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _650() As String
		Get
			Return ResourceManager.GetString("_650", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _651() As String
		Get
			Return ResourceManager.GetString("_651", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _652() As String
		Get
			Return ResourceManager.GetString("_652", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _654() As String
		Get
			Return ResourceManager.GetString("_654", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _655() As String
		Get
			Return ResourceManager.GetString("_655", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _656() As String
		Get
			Return ResourceManager.GetString("_656", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _657() As String
		Get
			Return ResourceManager.GetString("_657", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _658() As String
		Get
			Return ResourceManager.GetString("_658", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _659() As String
		Get
			Return ResourceManager.GetString("_659", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _660() As String
		Get
			Return ResourceManager.GetString("_660", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _661() As String
		Get
			Return ResourceManager.GetString("_661", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _662() As String
		Get
			Return ResourceManager.GetString("_662", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _663() As String
		Get
			Return ResourceManager.GetString("_663", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _664() As String
		Get
			Return ResourceManager.GetString("_664", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _665() As String
		Get
			Return ResourceManager.GetString("_665", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _666() As String
		Get
			Return ResourceManager.GetString("_666", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _667() As String
		Get
			Return ResourceManager.GetString("_667", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _668() As String
		Get
			Return ResourceManager.GetString("_668", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _669() As String
		Get
			Return ResourceManager.GetString("_669", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _67() As String
		Get
			Return ResourceManager.GetString("_67", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _670() As String
		Get
			Return ResourceManager.GetString("_670", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _671() As String
		Get
			Return ResourceManager.GetString("_671", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _672() As String
		Get
			Return ResourceManager.GetString("_672", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _673() As String
		Get
			Return ResourceManager.GetString("_673", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _674() As String
		Get
			Return ResourceManager.GetString("_674", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _675() As String
		Get
			Return ResourceManager.GetString("_675", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _676() As String
		Get
			Return ResourceManager.GetString("_676", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _677() As String
		Get
			Return ResourceManager.GetString("_677", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _678() As String
		Get
			Return ResourceManager.GetString("_678", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _679() As String
		Get
			Return ResourceManager.GetString("_679", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _68() As String
		Get
			Return ResourceManager.GetString("_68", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _680() As String
		Get
			Return ResourceManager.GetString("_680", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _681() As String
		Get
			Return ResourceManager.GetString("_681", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _682() As String
		Get
			Return ResourceManager.GetString("_682", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _684() As String
		Get
			Return ResourceManager.GetString("_684", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _685() As String
		Get
			Return ResourceManager.GetString("_685", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _687() As String
		Get
			Return ResourceManager.GetString("_687", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _688() As String
		Get
			Return ResourceManager.GetString("_688", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _689() As String
		Get
			Return ResourceManager.GetString("_689", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _690() As String
		Get
			Return ResourceManager.GetString("_690", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _691() As String
		Get
			Return ResourceManager.GetString("_691", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _692() As String
		Get
			Return ResourceManager.GetString("_692", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _693() As String
		Get
			Return ResourceManager.GetString("_693", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _694() As String
		Get
			Return ResourceManager.GetString("_694", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _695() As String
		Get
			Return ResourceManager.GetString("_695", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _696() As String
		Get
			Return ResourceManager.GetString("_696", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _697() As String
		Get
			Return ResourceManager.GetString("_697", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _698() As String
		Get
			Return ResourceManager.GetString("_698", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _699() As String
		Get
			Return ResourceManager.GetString("_699", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _700() As String
		Get
			Return ResourceManager.GetString("_700", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _701() As String
		Get
			Return ResourceManager.GetString("_701", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _702() As String
		Get
			Return ResourceManager.GetString("_702", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _703() As String
		Get
			Return ResourceManager.GetString("_703", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _704() As String
		Get
			Return ResourceManager.GetString("_704", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _705() As String
		Get
			Return ResourceManager.GetString("_705", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _706() As String
		Get
			Return ResourceManager.GetString("_706", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _707() As String
		Get
			Return ResourceManager.GetString("_707", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _708() As String
		Get
			Return ResourceManager.GetString("_708", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _709() As String
		Get
			Return ResourceManager.GetString("_709", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _71() As String
		Get
			Return ResourceManager.GetString("_71", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _710() As String
		Get
			Return ResourceManager.GetString("_710", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _711() As String
		Get
			Return ResourceManager.GetString("_711", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _712() As String
		Get
			Return ResourceManager.GetString("_712", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _713() As String
		Get
			Return ResourceManager.GetString("_713", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _714() As String
		Get
			Return ResourceManager.GetString("_714", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _715() As String
		Get
			Return ResourceManager.GetString("_715", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _716() As String
		Get
			Return ResourceManager.GetString("_716", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _717() As String
		Get
			Return ResourceManager.GetString("_717", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _718() As String
		Get
			Return ResourceManager.GetString("_718", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _719() As String
		Get
			Return ResourceManager.GetString("_719", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _720() As String
		Get
			Return ResourceManager.GetString("_720", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _721() As String
		Get
			Return ResourceManager.GetString("_721", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _722() As String
		Get
			Return ResourceManager.GetString("_722", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _724() As String
		Get
			Return ResourceManager.GetString("_724", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _725() As String
		Get
			Return ResourceManager.GetString("_725", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _726() As String
		Get
			Return ResourceManager.GetString("_726", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _727() As String
		Get
			Return ResourceManager.GetString("_727", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _728() As String
		Get
			Return ResourceManager.GetString("_728", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _729() As String
		Get
			Return ResourceManager.GetString("_729", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _730() As String
		Get
			Return ResourceManager.GetString("_730", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _731() As String
		Get
			Return ResourceManager.GetString("_731", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _732() As String
		Get
			Return ResourceManager.GetString("_732", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _733() As String
		Get
			Return ResourceManager.GetString("_733", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _734() As String
		Get
			Return ResourceManager.GetString("_734", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _735() As String
		Get
			Return ResourceManager.GetString("_735", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _736() As String
		Get
			Return ResourceManager.GetString("_736", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _737() As String
		Get
			Return ResourceManager.GetString("_737", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _738() As String
		Get
			Return ResourceManager.GetString("_738", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _739() As String
		Get
			Return ResourceManager.GetString("_739", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _74() As String
		Get
			Return ResourceManager.GetString("_74", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _741() As String
		Get
			Return ResourceManager.GetString("_741", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _742() As String
		Get
			Return ResourceManager.GetString("_742", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _743() As String
		Get
			Return ResourceManager.GetString("_743", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _744() As String
		Get
			Return ResourceManager.GetString("_744", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _745() As String
		Get
			Return ResourceManager.GetString("_745", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _746() As String
		Get
			Return ResourceManager.GetString("_746", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _747() As String
		Get
			Return ResourceManager.GetString("_747", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _748() As String
		Get
			Return ResourceManager.GetString("_748", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _749() As String
		Get
			Return ResourceManager.GetString("_749", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _750() As String
		Get
			Return ResourceManager.GetString("_750", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _751() As String
		Get
			Return ResourceManager.GetString("_751", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _752() As String
		Get
			Return ResourceManager.GetString("_752", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _753() As String
		Get
			Return ResourceManager.GetString("_753", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _754() As String
		Get
			Return ResourceManager.GetString("_754", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _755() As String
		Get
			Return ResourceManager.GetString("_755", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _756() As String
		Get
			Return ResourceManager.GetString("_756", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _757() As String
		Get
			Return ResourceManager.GetString("_757", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _758() As String
		Get
			Return ResourceManager.GetString("_758", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _759() As String
		Get
			Return ResourceManager.GetString("_759", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _760() As String
		Get
			Return ResourceManager.GetString("_760", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _761() As String
		Get
			Return ResourceManager.GetString("_761", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _762() As String
		Get
			Return ResourceManager.GetString("_762", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _763() As String
		Get
			Return ResourceManager.GetString("_763", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _764() As String
		Get
			Return ResourceManager.GetString("_764", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _765() As String
		Get
			Return ResourceManager.GetString("_765", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _766() As String
		Get
			Return ResourceManager.GetString("_766", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _767() As String
		Get
			Return ResourceManager.GetString("_767", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _768() As String
		Get
			Return ResourceManager.GetString("_768", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _769() As String
		Get
			Return ResourceManager.GetString("_769", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _77() As String
		Get
			Return ResourceManager.GetString("_77", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _772() As String
		Get
			Return ResourceManager.GetString("_772", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _773() As String
		Get
			Return ResourceManager.GetString("_773", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _774() As String
		Get
			Return ResourceManager.GetString("_774", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _775() As String
		Get
			Return ResourceManager.GetString("_775", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _776() As String
		Get
			Return ResourceManager.GetString("_776", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _777() As String
		Get
			Return ResourceManager.GetString("_777", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _778() As String
		Get
			Return ResourceManager.GetString("_778", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _779() As String
		Get
			Return ResourceManager.GetString("_779", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _780() As String
		Get
			Return ResourceManager.GetString("_780", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _781() As String
		Get
			Return ResourceManager.GetString("_781", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _782() As String
		Get
			Return ResourceManager.GetString("_782", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _783() As String
		Get
			Return ResourceManager.GetString("_783", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _784() As String
		Get
			Return ResourceManager.GetString("_784", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _785() As String
		Get
			Return ResourceManager.GetString("_785", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _786() As String
		Get
			Return ResourceManager.GetString("_786", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _787() As String
		Get
			Return ResourceManager.GetString("_787", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _788() As String
		Get
			Return ResourceManager.GetString("_788", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _789() As String
		Get
			Return ResourceManager.GetString("_789", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _79() As String
		Get
			Return ResourceManager.GetString("_79", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _790() As String
		Get
			Return ResourceManager.GetString("_790", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _791() As String
		Get
			Return ResourceManager.GetString("_791", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _792() As String
		Get
			Return ResourceManager.GetString("_792", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _793() As String
		Get
			Return ResourceManager.GetString("_793", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _794() As String
		Get
			Return ResourceManager.GetString("_794", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _795() As String
		Get
			Return ResourceManager.GetString("_795", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _796() As String
		Get
			Return ResourceManager.GetString("_796", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _797() As String
		Get
			Return ResourceManager.GetString("_797", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _798() As String
		Get
			Return ResourceManager.GetString("_798", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _799() As String
		Get
			Return ResourceManager.GetString("_799", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _8() As String
		Get
			Return ResourceManager.GetString("_8", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _80() As String
		Get
			Return ResourceManager.GetString("_80", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _800() As String
		Get
			Return ResourceManager.GetString("_800", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _801() As String
		Get
			Return ResourceManager.GetString("_801", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _802() As String
		Get
			Return ResourceManager.GetString("_802", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _803() As String
		Get
			Return ResourceManager.GetString("_803", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _804() As String
		Get
			Return ResourceManager.GetString("_804", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _805() As String
		Get
			Return ResourceManager.GetString("_805", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _806() As String
		Get
			Return ResourceManager.GetString("_806", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _807() As String
		Get
			Return ResourceManager.GetString("_807", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _809() As String
		Get
			Return ResourceManager.GetString("_809", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _81() As String
		Get
			Return ResourceManager.GetString("_81", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _810() As String
		Get
			Return ResourceManager.GetString("_810", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _811() As String
		Get
			Return ResourceManager.GetString("_811", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _812() As String
		Get
			Return ResourceManager.GetString("_812", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _813() As String
		Get
			Return ResourceManager.GetString("_813", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _814() As String
		Get
			Return ResourceManager.GetString("_814", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _815() As String
		Get
			Return ResourceManager.GetString("_815", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _817() As String
		Get
			Return ResourceManager.GetString("_817", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _819() As String
		Get
			Return ResourceManager.GetString("_819", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _82() As String
		Get
			Return ResourceManager.GetString("_82", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _820() As String
		Get
			Return ResourceManager.GetString("_820", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _821() As String
		Get
			Return ResourceManager.GetString("_821", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _822() As String
		Get
			Return ResourceManager.GetString("_822", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _823() As String
		Get
			Return ResourceManager.GetString("_823", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _824() As String
		Get
			Return ResourceManager.GetString("_824", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _825() As String
		Get
			Return ResourceManager.GetString("_825", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _827() As String
		Get
			Return ResourceManager.GetString("_827", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _828() As String
		Get
			Return ResourceManager.GetString("_828", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _829() As String
		Get
			Return ResourceManager.GetString("_829", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _83() As String
		Get
			Return ResourceManager.GetString("_83", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _830() As String
		Get
			Return ResourceManager.GetString("_830", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _831() As String
		Get
			Return ResourceManager.GetString("_831", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _832() As String
		Get
			Return ResourceManager.GetString("_832", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _833() As String
		Get
			Return ResourceManager.GetString("_833", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _834() As String
		Get
			Return ResourceManager.GetString("_834", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _835() As String
		Get
			Return ResourceManager.GetString("_835", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _836() As String
		Get
			Return ResourceManager.GetString("_836", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _837() As String
		Get
			Return ResourceManager.GetString("_837", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _838() As String
		Get
			Return ResourceManager.GetString("_838", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _84() As String
		Get
			Return ResourceManager.GetString("_84", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _842() As String
		Get
			Return ResourceManager.GetString("_842", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _843() As String
		Get
			Return ResourceManager.GetString("_843", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _844() As String
		Get
			Return ResourceManager.GetString("_844", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _845() As String
		Get
			Return ResourceManager.GetString("_845", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _846() As String
		Get
			Return ResourceManager.GetString("_846", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _847() As String
		Get
			Return ResourceManager.GetString("_847", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _848() As String
		Get
			Return ResourceManager.GetString("_848", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _849() As String
		Get
			Return ResourceManager.GetString("_849", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _85() As String
		Get
			Return ResourceManager.GetString("_85", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _850() As String
		Get
			Return ResourceManager.GetString("_850", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _851() As String
		Get
			Return ResourceManager.GetString("_851", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _852() As String
		Get
			Return ResourceManager.GetString("_852", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _853() As String
		Get
			Return ResourceManager.GetString("_853", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _854() As String
		Get
			Return ResourceManager.GetString("_854", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _855() As String
		Get
			Return ResourceManager.GetString("_855", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _856() As String
		Get
			Return ResourceManager.GetString("_856", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _857() As String
		Get
			Return ResourceManager.GetString("_857", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _859() As String
		Get
			Return ResourceManager.GetString("_859", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _86() As String
		Get
			Return ResourceManager.GetString("_86", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _860() As String
		Get
			Return ResourceManager.GetString("_860", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _861() As String
		Get
			Return ResourceManager.GetString("_861", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _863() As String
		Get
			Return ResourceManager.GetString("_863", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _864() As String
		Get
			Return ResourceManager.GetString("_864", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _865() As String
		Get
			Return ResourceManager.GetString("_865", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _866() As String
		Get
			Return ResourceManager.GetString("_866", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _867() As String
		Get
			Return ResourceManager.GetString("_867", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _868() As String
		Get
			Return ResourceManager.GetString("_868", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _869() As String
		Get
			Return ResourceManager.GetString("_869", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _87() As String
		Get
			Return ResourceManager.GetString("_87", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _872() As String
		Get
			Return ResourceManager.GetString("_872", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _873() As String
		Get
			Return ResourceManager.GetString("_873", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _874() As String
		Get
			Return ResourceManager.GetString("_874", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _875() As String
		Get
			Return ResourceManager.GetString("_875", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _876() As String
		Get
			Return ResourceManager.GetString("_876", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _879() As String
		Get
			Return ResourceManager.GetString("_879", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _88() As String
		Get
			Return ResourceManager.GetString("_88", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _880() As String
		Get
			Return ResourceManager.GetString("_880", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _881() As String
		Get
			Return ResourceManager.GetString("_881", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _882() As String
		Get
			Return ResourceManager.GetString("_882", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _883() As String
		Get
			Return ResourceManager.GetString("_883", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _884() As String
		Get
			Return ResourceManager.GetString("_884", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _885() As String
		Get
			Return ResourceManager.GetString("_885", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _886() As String
		Get
			Return ResourceManager.GetString("_886", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _887() As String
		Get
			Return ResourceManager.GetString("_887", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _888() As String
		Get
			Return ResourceManager.GetString("_888", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _89() As String
		Get
			Return ResourceManager.GetString("_89", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _890() As String
		Get
			Return ResourceManager.GetString("_890", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _891() As String
		Get
			Return ResourceManager.GetString("_891", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _892() As String
		Get
			Return ResourceManager.GetString("_892", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _893() As String
		Get
			Return ResourceManager.GetString("_893", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _894() As String
		Get
			Return ResourceManager.GetString("_894", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _895() As String
		Get
			Return ResourceManager.GetString("_895", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _896() As String
		Get
			Return ResourceManager.GetString("_896", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _897() As String
		Get
			Return ResourceManager.GetString("_897", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _898() As String
		Get
			Return ResourceManager.GetString("_898", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _899() As String
		Get
			Return ResourceManager.GetString("_899", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _9() As String
		Get
			Return ResourceManager.GetString("_9", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _90() As String
		Get
			Return ResourceManager.GetString("_90", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _900() As String
		Get
			Return ResourceManager.GetString("_900", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _901() As String
		Get
			Return ResourceManager.GetString("_901", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _902() As String
		Get
			Return ResourceManager.GetString("_902", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _903() As String
		Get
			Return ResourceManager.GetString("_903", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _904() As String
		Get
			Return ResourceManager.GetString("_904", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _905() As String
		Get
			Return ResourceManager.GetString("_905", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _906() As String
		Get
			Return ResourceManager.GetString("_906", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _907() As String
		Get
			Return ResourceManager.GetString("_907", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _908() As String
		Get
			Return ResourceManager.GetString("_908", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _909() As String
		Get
			Return ResourceManager.GetString("_909", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _91() As String
		Get
			Return ResourceManager.GetString("_91", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _910() As String
		Get
			Return ResourceManager.GetString("_910", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _911() As String
		Get
			Return ResourceManager.GetString("_911", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _912() As String
		Get
			Return ResourceManager.GetString("_912", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _913() As String
		Get
			Return ResourceManager.GetString("_913", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _914() As String
		Get
			Return ResourceManager.GetString("_914", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _915() As String
		Get
			Return ResourceManager.GetString("_915", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _916() As String
		Get
			Return ResourceManager.GetString("_916", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _917() As String
		Get
			Return ResourceManager.GetString("_917", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _918() As String
		Get
			Return ResourceManager.GetString("_918", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _919() As String
		Get
			Return ResourceManager.GetString("_919", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _92() As String
		Get
			Return ResourceManager.GetString("_92", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _920() As String
		Get
			Return ResourceManager.GetString("_920", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _921() As String
		Get
			Return ResourceManager.GetString("_921", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _922() As String
		Get
			Return ResourceManager.GetString("_922", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _924() As String
		Get
			Return ResourceManager.GetString("_924", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _925() As String
		Get
			Return ResourceManager.GetString("_925", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _927() As String
		Get
			Return ResourceManager.GetString("_927", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _928() As String
		Get
			Return ResourceManager.GetString("_928", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _929() As String
		Get
			Return ResourceManager.GetString("_929", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _93() As String
		Get
			Return ResourceManager.GetString("_93", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _930() As String
		Get
			Return ResourceManager.GetString("_930", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _931() As String
		Get
			Return ResourceManager.GetString("_931", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _932() As String
		Get
			Return ResourceManager.GetString("_932", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _934() As String
		Get
			Return ResourceManager.GetString("_934", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _935() As String
		Get
			Return ResourceManager.GetString("_935", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _936() As String
		Get
			Return ResourceManager.GetString("_936", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _938() As String
		Get
			Return ResourceManager.GetString("_938", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _939() As String
		Get
			Return ResourceManager.GetString("_939", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _94() As String
		Get
			Return ResourceManager.GetString("_94", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _940() As String
		Get
			Return ResourceManager.GetString("_940", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _941() As String
		Get
			Return ResourceManager.GetString("_941", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _942() As String
		Get
			Return ResourceManager.GetString("_942", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _943() As String
		Get
			Return ResourceManager.GetString("_943", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _944() As String
		Get
			Return ResourceManager.GetString("_944", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _945() As String
		Get
			Return ResourceManager.GetString("_945", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _946() As String
		Get
			Return ResourceManager.GetString("_946", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _948() As String
		Get
			Return ResourceManager.GetString("_948", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _95() As String
		Get
			Return ResourceManager.GetString("_95", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _952() As String
		Get
			Return ResourceManager.GetString("_952", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _953() As String
		Get
			Return ResourceManager.GetString("_953", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _954() As String
		Get
			Return ResourceManager.GetString("_954", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _955() As String
		Get
			Return ResourceManager.GetString("_955", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _96() As String
		Get
			Return ResourceManager.GetString("_96", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _962() As String
		Get
			Return ResourceManager.GetString("_962", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _964() As String
		Get
			Return ResourceManager.GetString("_964", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _965() As String
		Get
			Return ResourceManager.GetString("_965", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _966() As String
		Get
			Return ResourceManager.GetString("_966", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _968() As String
		Get
			Return ResourceManager.GetString("_968", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _969() As String
		Get
			Return ResourceManager.GetString("_969", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _97() As String
		Get
			Return ResourceManager.GetString("_97", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _970() As String
		Get
			Return ResourceManager.GetString("_970", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _971() As String
		Get
			Return ResourceManager.GetString("_971", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _972() As String
		Get
			Return ResourceManager.GetString("_972", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _973() As String
		Get
			Return ResourceManager.GetString("_973", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _974() As String
		Get
			Return ResourceManager.GetString("_974", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _975() As String
		Get
			Return ResourceManager.GetString("_975", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _976() As String
		Get
			Return ResourceManager.GetString("_976", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _977() As String
		Get
			Return ResourceManager.GetString("_977", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _978() As String
		Get
			Return ResourceManager.GetString("_978", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _979() As String
		Get
			Return ResourceManager.GetString("_979", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _98() As String
		Get
			Return ResourceManager.GetString("_98", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _980() As String
		Get
			Return ResourceManager.GetString("_980", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _981() As String
		Get
			Return ResourceManager.GetString("_981", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _982() As String
		Get
			Return ResourceManager.GetString("_982", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _983() As String
		Get
			Return ResourceManager.GetString("_983", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _984() As String
		Get
			Return ResourceManager.GetString("_984", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _985() As String
		Get
			Return ResourceManager.GetString("_985", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _986() As String
		Get
			Return ResourceManager.GetString("_986", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _99() As String
		Get
			Return ResourceManager.GetString("_99", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _990() As String
		Get
			Return ResourceManager.GetString("_990", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _991() As String
		Get
			Return ResourceManager.GetString("_991", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _992() As String
		Get
			Return ResourceManager.GetString("_992", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _993() As String
		Get
			Return ResourceManager.GetString("_993", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _994() As String
		Get
			Return ResourceManager.GetString("_994", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _995() As String
		Get
			Return ResourceManager.GetString("_995", resourceCulture)
		End Get
	End Property
	Friend Shared ReadOnly Property _996() As String
		Get
			Return ResourceManager.GetString("_996", resourceCulture)
		End Get
	End Property
End Class
