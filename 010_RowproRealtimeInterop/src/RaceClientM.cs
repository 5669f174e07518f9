using System;
using System.Runtime.InteropServices;
using Microsoft.VisualC;
using System.Collections;
using System.Runtime.CompilerServices;

namespace Rowpro.Realtime.Interop
{
    public delegate void PrivateChatEventHandler(string message);
    public delegate void PublicChatEventHandler(string message);
    public delegate void ComputerListEventHandler(ArrayList computers);
    public delegate void ShowChatWindowEventHandler();
    public delegate void HideChatWindowEventHandler();
    public delegate void FocusEventHandler();
    public delegate void FoundPMEventHandler();
    public delegate void VoidCallback();

    public unsafe partial class RaceClientM 
    {
      
      unsafe public bool IsActive()
      {

        return true == Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance()->m_active;
      }
      
      public enum ConnectState
      {
        Closed = 0,
        Connecting = 1,
        Connected = 2,
      };
      
      
      /// <summary>
      /// Socket state 0 gives Closed and 1 gives Connecting. At socket state 2 the client state
      /// decides: 0, 1, 5 and 6 give Connecting, and 2, 3 and 4 give Connected. Any other value
      /// leaves the result Closed.
      /// </summary>
      unsafe public ConnectState GetConnectionState() {
        RaceClientM.ConnectState result = ConnectState.Closed;

        long socketState = Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance()->m_currentState;

        long connectionState = Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetCurrentState(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance());

        switch(socketState)
        {
          case 0:
            result = ConnectState.Closed;
            break;
          case 1:
            result = ConnectState.Connecting;
            break;
          case 2:
            switch( connectionState )
            {
              case 0:
              case 1:
              case 5:
              case 6:
                result = ConnectState.Connecting;
                break;
              case 2:
              case 3:
                result = ConnectState.Connected;
                break;
              case 4:
                result = ConnectState.Connected;
                break;
              default:
              {
              }
              break;
            }
            break;
          default:
          {
          }
          break;
      }

         return result;  
      }
      
      /// <summary>
      /// Returns false without touching the native client unless m_connectLock is set. Because the
      /// lock is cleared before the native disconnect, a repeated call returns false instead of
      /// removing the observers a second time.
      /// </summary>
      unsafe public bool Disconnect() {
   if(!m_connectLock) {
    return false;
   }

   // Teardown runs before the native disconnect. The race view is detached from the active view,
   // then the three message observers and the two state observers are removed.
   Rowpro.Realtime.Display3D.ExportsModule.DetachRaceView(Rowpro.Realtime.OpenGL.ExportsModule.GetActiveView());
   Rowpro.Realtime.Interop.ExportsModule.RaceClient_RemoveMessageObserver(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), 13, this.m_privateChatObserver);

  Rowpro.Realtime.Interop.ExportsModule.RaceClient_RemoveMessageObserver(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), 20, this.m_publicChatObserver);

  Rowpro.Realtime.Interop.ExportsModule.RaceClient_RemoveMessageObserver(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), 16, this.m_computerListObserver);

  Rowpro.Realtime.Interop.ExportsModule.RaceClient_RemoveStateObserver(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), 5, this.m_showChatWindowObserver);

  Rowpro.Realtime.Interop.ExportsModule.RaceClient_RemoveStateObserver(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance(), 6, this.m_hideChatWindowObserver);

  this.m_connectLock = false;

  return Rowpro.Realtime.Interop.ExportsModule.RaceClient_Disconnect(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance());
}

      unsafe public bool SendRequestComputerList() {
     return Rowpro.Realtime.Interop.ExportsModule.RaceClient_SendRequestComputerList(Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance());
}

      
      /// <summary>
      /// Casts the native field straight to the enum. A value other than 0 or 1 passes through with
      /// no name.
      /// </summary>
      unsafe public ERowChatState GetLocalChatState() {
     return (ERowChatState)Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance()->m_localRowState.chat;
}

      unsafe public ERowTypeState GetLocalTypeState() {
     return (ERowTypeState)Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance()->m_localRowState.type;
}

      unsafe public ERowIdleState GetLocalIdleState() {
     return (ERowIdleState)Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance()->m_localRowState.idle;
}

      unsafe public ERowRaceState GetLocalRaceState() {
     return (ERowRaceState)Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance()->m_localRowState.race;
}

      /// <summary>
      /// Copies the native error text into a managed string, so the result stays valid if the
      /// native string later changes.
      /// </summary>
      unsafe public string GetLastError() {
    sbyte* csharpValue;
    csharpValue = (sbyte*) Rowpro.Realtime.Util.ExportsModule.String_CStr(&Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance()->m_lastError);
    return Marshal.PtrToStringAnsi((IntPtr) csharpValue);
}

           /// <summary>
           /// new string(sbyte*) reads up to the terminating zero and decodes with the system ANSI
           /// code page. The text is copied, not referenced.
           /// </summary>
           unsafe private string GetPrivateChatMessage()
      {
        return new string(Rowpro.Realtime.Util.ExportsModule.String_CStr( &Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance()->m_privateChatMessage));
      }
      
      unsafe private string GetPublicChatMessage()
      {
        return new string(Rowpro.Realtime.Util.ExportsModule.String_CStr( &Rowpro.Realtime.Interop.ExportsModule.RaceClient_GetInstance()->m_publicChatMessage));
      }
      
      /// <summary>
      /// The message is read from the native client at call time, so it reflects whatever message
      /// is stored there now.
      /// </summary>
      void RaisePrivateChat()
      {
        string strMsg = GetPrivateChatMessage();
        raise_OnPrivateChat(strMsg );
      }


      void RaisePublicChat()
      {
        string strMsg = GetPublicChatMessage();
        raise_OnPublicChat(strMsg);
      }
      
      void RaiseComputerList()
      {
        ArrayList strList = GetComputerStateList();
        raise_OnComputerList(strList);
      }
      
      void RaiseShowChatWindow()
      {
        raise_OnShowChatWindow();
      }
      
      void RaiseHideChatWindow()
      {
        raise_OnHideChatWindow();
      }
      
      public event PrivateChatEventHandler OnPrivateChat;
      /// <summary>
      /// Each raise_ method follows the same pattern: Synchronized locks this instance, and the
      /// local copy keeps the handler from turning null between the test and the call.
      /// </summary>
      [MethodImpl(MethodImplOptions.Synchronized)]
      [SpecialName]
      protected void raise_OnPrivateChat(String i1) {
          PrivateChatEventHandler _evt = OnPrivateChat;
          if (_evt != null) _evt(i1);
      }
      
      public event PublicChatEventHandler OnPublicChat;
      [MethodImpl(MethodImplOptions.Synchronized)]
      [SpecialName]
      protected void raise_OnPublicChat(String i1) {
          PublicChatEventHandler _evt = OnPublicChat;
          if (_evt != null) _evt(i1);
      }
      
      public event ComputerListEventHandler OnComputerList;
      [MethodImpl(MethodImplOptions.Synchronized)]
      [SpecialName]
      protected void raise_OnComputerList(ArrayList i1) {
          ComputerListEventHandler _evt = OnComputerList;
          if (_evt != null) _evt(i1);
      }
      
      public event ShowChatWindowEventHandler OnShowChatWindow;
      [MethodImpl(MethodImplOptions.Synchronized)]
      [SpecialName]
      protected void raise_OnShowChatWindow() {
          ShowChatWindowEventHandler _evt = OnShowChatWindow;
          if (_evt != null) _evt();
      }
      
      public event HideChatWindowEventHandler OnHideChatWindow;
      [MethodImpl(MethodImplOptions.Synchronized)]
      [SpecialName]
      protected void raise_OnHideChatWindow() {
          HideChatWindowEventHandler _evt = OnHideChatWindow;
          if (_evt != null) _evt();
      }

      private Rowpro.Realtime.Util.Observer* m_privateChatObserver;
      private GCHandle m_privateChatGCH;
      
      private Rowpro.Realtime.Util.Observer* m_publicChatObserver;
      private GCHandle m_publicChatGCH;
      
        private Rowpro.Realtime.Util.Observer* m_computerListObserver;
        private GCHandle m_computerListGCH;

      private Rowpro.Realtime.Util.Observer* m_showChatWindowObserver;
      private GCHandle m_showChatWindowGCH;
      
      private Rowpro.Realtime.Util.Observer* m_hideChatWindowObserver;
      private GCHandle m_hideChatWindowGCH;
      
      private bool m_connectLock;
    
      /// <summary>
      /// Managed holder for the four row-state flags: chat, race, idle and type.
      /// </summary>
      public class ERowState
      {
        public ERowChatState chat;

        public ERowRaceState race;

        public ERowIdleState idle;

        public ERowTypeState type;
      }
      

      public class ComputerData
      {
        public string name;

        public ERowState state;
      }
      
      /// <summary>
      /// Each Default name shares 0 with the first state, so both names denote one value and
      /// Enum.ToString may return either. The same holds for the three enums below.
      /// </summary>
      public enum ERowChatState
      {
        ChatStateDefault = 0,
        ChatStateEnabled = 0,
        ChatStateDisabled = 1,
      }

      public enum ERowRaceState
      {
        RaceStateDefault = 0,
        RaceStateNotRacing = 0,
        RaceStateRacing = 1,
      }
      
      public enum ERowIdleState
      {
        IdleStateDefault = 0,
        IdleStateNotIdle = 0,
        IdleStateIdle = 1,
      }
      
      public enum ERowTypeState
      {
        TypeStateDefault = 0,
        TypeStateNotTyping = 0,
        TypeStateTyping = 1,
      }
      
    }
}
