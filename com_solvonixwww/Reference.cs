namespace com_solvonixwww {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.solvonix.example/service/sessionServer/")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class InternetSession {

        private string nameField;
        private string descriptionField;
        private bool canEditField;
        private int userIDField;
        private int playersField;
        private SessionPlayerStatus playerStatusField;
        private bool restrictedField;
        private sessionState stateField;
        private int idField;
        private System.DateTime scheduledField;
        private string versionField;
        private SessionType typeField;
        private Duration durationField;
        private InternetBoat[] boatsField;

        /// <remarks/>
        public string Name {
            get {
                return this.nameField;
            }
            set {
                this.nameField = value;
            }
        }

        /// <remarks/>
        public string Description {
            get {
                return this.descriptionField;
            }
            set {
                this.descriptionField = value;
            }
        }

        /// <remarks/>
        public bool canEdit {
            get {
                return this.canEditField;
            }
            set {
                this.canEditField = value;
            }
        }

        /// <remarks/>
        public int UserID {
            get {
                return this.userIDField;
            }
            set {
                this.userIDField = value;
            }
        }

        /// <remarks/>
        public int Players {
            get {
                return this.playersField;
            }
            set {
                this.playersField = value;
            }
        }

        /// <remarks/>
        public SessionPlayerStatus PlayerStatus {
            get {
                return this.playerStatusField;
            }
            set {
                this.playerStatusField = value;
            }
        }

        /// <remarks/>
        public bool restricted {
            get {
                return this.restrictedField;
            }
            set {
                this.restrictedField = value;
            }
        }

        /// <remarks/>
        public sessionState State {
            get {
                return this.stateField;
            }
            set {
                this.stateField = value;
            }
        }

        /// <remarks/>
        public int Id {
            get {
                return this.idField;
            }
            set {
                this.idField = value;
            }
        }

        /// <remarks/>
        public System.DateTime Scheduled {
            get {
                return this.scheduledField;
            }
            set {
                this.scheduledField = value;
            }
        }

        /// <remarks/>
        public string version {
            get {
                return this.versionField;
            }
            set {
                this.versionField = value;
            }
        }

        /// <remarks/>
        public SessionType Type {
            get {
                return this.typeField;
            }
            set {
                this.typeField = value;
            }
        }

        /// <remarks/>
        public Duration Duration {
            get {
                return this.durationField;
            }
            set {
                this.durationField = value;
            }
        }

        /// <remarks/>
        public InternetBoat[] boats {
            get {
                return this.boatsField;
            }
            set {
                this.boatsField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.solvonix.example/service/sessionServer/")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class Duration {

        private int valueField;

        private UnitType unitField;

        /// <remarks/>
        public int value {
            get {
                return this.valueField;
            }
            set {
                this.valueField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("unit")]
        public UnitType Unit {
            get {
                return this.unitField;
            }
            set {
                this.unitField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.solvonix.example/service/sessionServer/")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class internetSessionResult {

        private int placeField;

        private int sessionIdField;

        private int boatIdField;

        private int reconnectsField;

        private string rowerNameField;

        private decimal timeField;

        private decimal distanceField;

        private decimal averagePaceField;

        /// <remarks/>
        public int Place {
            get {
                return this.placeField;
            }
            set {
                this.placeField = value;
            }
        }

        /// <remarks/>
        public int SessionId {
            get {
                return this.sessionIdField;
            }
            set {
                this.sessionIdField = value;
            }
        }

        /// <remarks/>
        public int BoatId {
            get {
                return this.boatIdField;
            }
            set {
                this.boatIdField = value;
            }
        }

        /// <remarks/>
        public int Reconnects {
            get {
                return this.reconnectsField;
            }
            set {
                this.reconnectsField = value;
            }
        }

        /// <remarks/>
        public string RowerName {
            get {
                return this.rowerNameField;
            }
            set {
                this.rowerNameField = value;
            }
        }

        /// <remarks/>
        public decimal Time {
            get {
                return this.timeField;
            }
            set {
                this.timeField = value;
            }
        }

        /// <remarks/>
        public decimal Distance {
            get {
                return this.distanceField;
            }
            set {
                this.distanceField = value;
            }
        }

        /// <remarks/>
        public decimal AveragePace {
            get {
                return this.averagePaceField;
            }
            set {
                this.averagePaceField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.solvonix.example/service/sessionServer/")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class Weight {

        private unitEnum unitField;

        private decimal valueField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("unit")]
        public unitEnum Unit {
            get {
                return this.unitField;
            }
            set {
                this.unitField = value;
            }
        }

        /// <remarks/>
        public decimal value {
            get {
                return this.valueField;
            }
            set {
                this.valueField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.solvonix.example/service/sessionServer/")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class RowerVisual {

        private long boatField;

        private long hairField;

        private long skinField;

        private long shirtField;

        private long shortsField;

        private string oarEmblemField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("boat")]
        public long Boat {
            get {
                return this.boatField;
            }
            set {
                this.boatField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("hair")]
        public long Hair {
            get {
                return this.hairField;
            }
            set {
                this.hairField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("skin")]
        public long Skin {
            get {
                return this.skinField;
            }
            set {
                this.skinField = value;
            }
        }

        /// <remarks/>
        public long shirt {
            get {
                return this.shirtField;
            }
            set {
                this.shirtField = value;
            }
        }

        /// <remarks/>
        public long shorts {
            get {
                return this.shortsField;
            }
            set {
                this.shortsField = value;
            }
        }

        /// <remarks/>
        public string oarEmblem {
            get {
                return this.oarEmblemField;
            }
            set {
                this.oarEmblemField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.solvonix.example/service/sessionServer/")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class InternetRower {

        private string nameField;

        private RowerState stateField;

        private int idField;

        private RowerVisual rowerVisualField;

        private Weight weightField;

        private System.DateTime birthdateField;

        private GenderEnum genderField;

        private int playerNoField;

        private string locationField;

        private decimal best2KField;

        private string classField;

        /// <remarks/>
        public string Name {
            get {
                return this.nameField;
            }
            set {
                this.nameField = value;
            }
        }

        /// <remarks/>
        public RowerState State {
            get {
                return this.stateField;
            }
            set {
                this.stateField = value;
            }
        }

        /// <remarks/>
        public int Id {
            get {
                return this.idField;
            }
            set {
                this.idField = value;
            }
        }

        /// <remarks/>
        public RowerVisual RowerVisual {
            get {
                return this.rowerVisualField;
            }
            set {
                this.rowerVisualField = value;
            }
        }

        /// <remarks/>
        public Weight Weight {
            get {
                return this.weightField;
            }
            set {
                this.weightField = value;
            }
        }

        /// <remarks/>
        public System.DateTime Birthdate {
            get {
                return this.birthdateField;
            }
            set {
                this.birthdateField = value;
            }
        }

        /// <remarks/>
        public GenderEnum Gender {
            get {
                return this.genderField;
            }
            set {
                this.genderField = value;
            }
        }

        /// <remarks/>
        public int PlayerNo {
            get {
                return this.playerNoField;
            }
            set {
                this.playerNoField = value;
            }
        }

        /// <remarks/>
        public string Location {
            get {
                return this.locationField;
            }
            set {
                this.locationField = value;
            }
        }

        /// <remarks/>
        public decimal Best2K {
            get {
                return this.best2KField;
            }
            set {
                this.best2KField = value;
            }
        }

        /// <remarks/>
        public string Class {
            get {
                return this.classField;
            }
            set {
                this.classField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.solvonix.example/service/sessionServer/")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class InternetBoat {

        private int idField;

        private int ownerUserIdField;

        private int boatNoField;

        private int laneField;

        private InternetRower[] objRowersField;

        private boatState stateField;

        private int timezoneField;

        private InternetRower rowerField;

        private string nameField;

        private InternetRower[] rowersField;

        private string ipField;

        /// <remarks/>
        public int Id {
            get {
                return this.idField;
            }
            set {
                this.idField = value;
            }
        }

        /// <remarks/>
        public int OwnerUserId {
            get {
                return this.ownerUserIdField;
            }
            set {
                this.ownerUserIdField = value;
            }
        }

        /// <remarks/>
        public int BoatNo {
            get {
                return this.boatNoField;
            }
            set {
                this.boatNoField = value;
            }
        }

        /// <remarks/>
        public int Lane {
            get {
                return this.laneField;
            }
            set {
                this.laneField = value;
            }
        }

        /// <remarks/>
        public InternetRower[] objRowers {
            get {
                return this.objRowersField;
            }
            set {
                this.objRowersField = value;
            }
        }

        /// <remarks/>
        public boatState State {
            get {
                return this.stateField;
            }
            set {
                this.stateField = value;
            }
        }

        /// <remarks/>
        public int Timezone {
            get {
                return this.timezoneField;
            }
            set {
                this.timezoneField = value;
            }
        }

        /// <remarks/>
        public InternetRower Rower {
            get {
                return this.rowerField;
            }
            set {
                this.rowerField = value;
            }
        }

        /// <remarks/>
        public string Name {
            get {
                return this.nameField;
            }
            set {
                this.nameField = value;
            }
        }

        /// <remarks/>
        public InternetRower[] rowers {
            get {
                return this.rowersField;
            }
            set {
                this.rowersField = value;
            }
        }

        /// <remarks/>
        public string IP {
            get {
                return this.ipField;
            }
            set {
                this.ipField = value;
            }
        }
    }
}
