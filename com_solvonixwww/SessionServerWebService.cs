namespace com_solvonixwww {
    [System.Serializable()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.solvonix.com/service/sessionServer/")]
    public enum SessionPlayerStatus {
        
        registered = 1,
        
        unregistered = 0,
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    public delegate void SessionResultSaveCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    public delegate void SessionResultsCompletedEventHandler(object sender, SessionResultsCompletedEventArgs e);
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    public delegate void SessionSaveBetaCompletedEventHandler(object sender, SessionSaveBetaCompletedEventArgs e);
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    public delegate void SessionSaveCompletedEventHandler(object sender, SessionSaveCompletedEventArgs e);
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    public delegate void SessionServerUpCompletedEventHandler(object sender, SessionServerUpCompletedEventArgs e);
    
    [System.Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.solvonix.com/service/sessionServer/")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    public enum SessionType {
        
        ScheduledRace = 1,
        
        QuickRace = 0,
        
        Instant = QuickRace,
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    public delegate void StateCompletedEventHandler(object sender, StateCompletedEventArgs e);
    
    [System.Serializable()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.solvonix.com/service/sessionServer/")]
    public enum UnitType {
        
        seconds = 1,
        
        meters = 0,
        
        UnitDistanceMeters = meters,
        
        msecs = seconds,
        
        ms = seconds,
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    public delegate void UserUpdateCompletedEventHandler(object sender, UserUpdateCompletedEventArgs e);
    
    [System.Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.solvonix.com/service/sessionServer/")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    public enum boatState {
        
        checkedIn = 1,
        
        ready = 0,
        
        addedtoSession = 2,
        
        removedfromRace = 3,
        
        removedfromSession = 4,
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    public delegate void fullSessionListBetaCompletedEventHandler(object sender, fullSessionListBetaCompletedEventArgs e);
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    public delegate void fullSessionListCompletedEventHandler(object sender, fullSessionListCompletedEventArgs e);
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    public delegate void registerParticipantCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    public delegate void registerRowerCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    public delegate void rowerSearchCompletedEventHandler(object sender, rowerSearchCompletedEventArgs e);
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    public delegate void sessionStartCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);
    
    [System.Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.solvonix.com/service/sessionServer/")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    public enum sessionState {
        
        close = 3,
        
        inProgress = 2,
        
        checkin = 1,
        
        open = 0,
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    public delegate void sessionStatusCompletedEventHandler(object sender, sessionStatusCompletedEventArgs e);
    
    [System.Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.solvonix.com/service/sessionServer/")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")]
    public enum unitEnum {
        
        Lb = 1,
        
        Kg = 0,
    }
    // Members the GUI names that the rest of this file lacks. Each older name of a unit or
    // session type (UnitDistanceMeters, msecs, ms, Instant) stands for the same value as the
    // name above it.
    [System.Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.solvonix.com/service/sessionServer/")]
    public enum GenderEnum {
        
        MALE = 0,
        
        FEMALE = 1,
    }
    
    [System.Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.solvonix.com/service/sessionServer/")]
    public enum RowerState {
        
        ready = 0,
        
        checkedIn = 1,
    }
    
    [System.Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.solvonix.com/service/sessionServer/")]
    public enum PublishOption {
        
        published = 0,
        
        unpublished = 1,
    }
    
    public delegate void BoatListCompletedEventHandler(object sender, BoatListCompletedEventArgs e);
    
    public delegate void CallSessionServerCompletedEventHandler(object sender, CallSessionServerCompletedEventArgs e);
    
    public delegate void CheckInCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);
    
    public delegate void CheckIn2CompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);
    
    public delegate void CheckOutCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);
    
    public delegate void CreateQuickSessionCompletedEventHandler(object sender, CreateQuickSessionCompletedEventArgs e);
    
    public delegate void ErrorTestCompletedEventHandler(object sender, ErrorTestCompletedEventArgs e);
    
    public delegate void ResultsListCompletedEventHandler(object sender, ResultsListCompletedEventArgs e);
    
    public delegate void RowerProfileCreateCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);
    
    public delegate void RowerUpdateCompletedEventHandler(object sender, RowerUpdateCompletedEventArgs e);
    
    public delegate void SendMessageCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);
    
    public delegate void ServerTimeCompletedEventHandler(object sender, ServerTimeCompletedEventArgs e);
    
    public delegate void ServerURLCompletedEventHandler(object sender, ServerURLCompletedEventArgs e);
    
    public delegate void SessionGetCompletedEventHandler(object sender, SessionGetCompletedEventArgs e);
    
    public delegate void SessionListBetaCompletedEventHandler(object sender, SessionListBetaCompletedEventArgs e);
    
    public delegate void SessionListCompletedEventHandler(object sender, SessionListCompletedEventArgs e);
}
