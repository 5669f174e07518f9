' Supplies application-wide display text from one shared instance: short prompts, product details,
' three complete RTF documents and a plain-text system report. GetInstance creates that instance
' lazily under a shared mutex, and the private constructor means no other code can make a second
' one, so a ProductLabel set by one caller is seen by every later caller. The three RTF properties
' return fixed literals. SystemInfo builds its report fresh on each read by querying a WMI helper,
' the registry, the primary screen, license and device singletons and the database, appending
' every line through AddLine.
#Region "Imports"

Imports Microsoft.Win32
Imports System.Globalization
Imports System.Windows.Forms

Imports RowPro.Database
Imports RowPro.utility
Imports CrystalDecisions

#End Region

''' <summary>
''' Singleton holder of shared strings; obtain it only through GetInstance, since the constructor is
''' private.
''' </summary>
Public Class GlobalStrings

#Region "Declarations"

    'Declare a mutex to prevent static object race condition.  By creating the mutex, and ensuring
    'no other thread has acquired the mutex, you can gaurantee that only one GlobalStrings singleton
    'can be created.  To create a copy of the mutex, pass True into the constructor (otherwise
    'the current thread will automatically be instanced with ownership to the mutex, creating
    'a deadlock).

    Private Shared _mu As New System.Threading.Mutex()
    ''' <summary>
    ''' Holds the one shared instance; it stays Nothing until the first GetInstance call, and once
    ''' set it is never cleared or replaced by this class.
    ''' </summary>
    Private Shared _globalstrings As GlobalStrings

#End Region

    ''' <summary>
    ''' Private so the only way to get an object is GetInstance; the product label is seeded once
    ''' here from the application's product name, and later changes go through ProductLabel.
    ''' </summary>
    Private Sub New()
        strProductLabel = System.Windows.Forms.Application.ProductName
    End Sub

#Region "Global Strings"

    ''' <summary>
    ''' Backing field for ProductLabel; because there is a single instance, a value written here is
    ''' shared by all callers for the rest of the process.
    ''' </summary>
    Private strProductLabel As String

    ''' <summary>
    ''' Lazy creation is guarded by the mutex so two threads arriving together cannot both see
    ''' Nothing and each build an instance. After the first call the check is false and the call
    ''' only pays for the wait and release.
    ''' </summary>
    Public Shared Function GetInstance() As GlobalStrings
        'Capture the mutex, should block all other threads until it is released.  If a thread fights 
        'for the lock, a deadlock may occur (depends on the four conditions of system deadlock).
        _mu.WaitOne()

        ' The Finally guarantees the mutex is released even if the constructor throws; without it
        ' every later caller would block in WaitOne forever. If construction fails, the field
        ' stays Nothing and the exception reaches the caller, so the next call tries again.
        Try
            'Create a new global strings object.
            If _globalstrings Is Nothing Then
                ' Runs at most once successfully, because the field is only assigned while it is
                ' Nothing and only while the mutex is held.
                _globalstrings = New GlobalStrings()
            End If
        Finally
            'Release the mutex so another thread can try to claim the mutex
            _mu.ReleaseMutex()
        End Try

        ' Read after the mutex is released; this is sound because the field only ever moves from
        ' Nothing to an instance, never back, so any thread reaching this line sees a built
        ' object.
        Return _globalstrings

    End Function

#Region "Default message"

    ''' <summary>
    ''' Default property, so callers can write GetInstance()("row") instead of naming StartMessage.
    ''' It passes 1106 and the English phrase to ml_string and appends Type with no separator, so
    ''' the phrase's trailing space is what keeps the words apart; a Type of "row" ends the result
    ''' with "your row".
    ''' </summary>
    Default ReadOnly Property StartMessage(ByVal Type As String) As String
        Get
            Return ml_string(1106, "Ready... Pull the handle to start your ") & Type
        End Get
    End Property

#End Region

#Region "Goals Strings"
    'Date: 18.11.2008
    'Add New Goals Cues
    ReadOnly Property NoHRCue() As String
        Get
            ' Passes key 1375 and the English text to ml_string; no argument is taken, so the
            ' result is the same on every read.
            Return ml_string(1375, "No HR targets")
        End Get
    End Property

#End Region

#Region "Product Information"

    ''' <summary>
    ''' Read-write, unlike the other product members; it starts as the application's product name
    ''' and any caller may overwrite it for everyone.
    ''' </summary>
    Property ProductLabel() As String
        Get
            Return strProductLabel
        End Get
        Set(ByVal Value As String)
            strProductLabel = Value
        End Set
    End Property

    ''' <summary>
    ''' Fixed address literal; the RTF documents below contain their own copies of addresses as
    ''' text, so changing this value does not change what those documents show.
    ''' </summary>
    ReadOnly Property AssistEmail() As String
        Get
            Return "assist@bluewater.example"
        End Get
    End Property

    ''' <summary>
    ''' Fixed address literal, separate from the text inside the RTF documents, so both must be
    ''' edited to keep them in step.
    ''' </summary>
    ReadOnly Property SupportEmail() As String
        Get
            Return "support@bluewater.example"
        End Get
    End Property

    ''' <summary>
    ''' Begins with a backslash, so it is meant to be appended to a folder path with no trailing
    ''' separator: a folder of "D:\App" gives "D:\App\Rowing.mdb". A folder that already ends in a
    ''' backslash would yield a doubled separator.
    ''' </summary>
    ReadOnly Property DBName() As String
        Get
            Return "\Rowing.mdb"
        End Get
    End Property

#End Region

#Region "First Time Use Information"

#End Region


#Region "Medical Warning String"
    ''' <summary>
    ''' Returns a complete RTF document, so it has to be loaded as RTF (for example a RichTextBox's
    ''' Rtf property); shown as plain text, every control word would appear.
    ''' </summary>
    ReadOnly Property MedicalWarning() As String
        Get
            ' The literal is split into chunks joined with vbCrLf only to keep source lines
            ' manageable; RTF readers ignore raw CR and LF, so the joins add no visible breaks.
            ' Line breaks in the output come from the line and par control words instead. When
            ' editing the visible wording, keep every brace balanced and escape any literal
            ' backslash or brace, or the whole document fails to load.
            Return _
            "{\rtf1\ansi\ansicpg1252\uc1\deff0\stshfdbch0\stshfloch0\stshfhich0\stshfbi0\deflang2057\deflangfe2057{\fonttbl{\f0\froman\fcharset0\fprq2{\*\panose 02020603050405020304}Times New Roman;}" & vbCrLf & _
"{\f4\fswiss\fcharset0\fprq2{\*\panose 020b0604020202020204}Helvetica;}{\f37\froman\fcharset238\fprq2 Times New Roman CE;}{\f38\froman\fcharset204\fprq2 Times New Roman Cyr;}{\f40\froman\fcharset161\fprq2 Times New Roman Greek;}" & vbCrLf & _
"{\f41\froman\fcharset162\fprq2 Times New Roman Tur;}{\f42\froman\fcharset177\fprq2 Times New Roman (Hebrew);}{\f43\froman\fcharset178\fprq2 Times New Roman (Arabic);}{\f44\froman\fcharset186\fprq2 Times New Roman Baltic;}" & vbCrLf & _
"{\f45\froman\fcharset163\fprq2 Times New Roman (Vietnamese);}{\f77\fswiss\fcharset238\fprq2 Helvetica CE;}{\f78\fswiss\fcharset204\fprq2 Helvetica Cyr;}{\f80\fswiss\fcharset161\fprq2 Helvetica Greek;}{\f81\fswiss\fcharset162\fprq2 Helvetica Tur;}" & vbCrLf & _
"{\f82\fswiss\fcharset177\fprq2 Helvetica (Hebrew);}{\f83\fswiss\fcharset178\fprq2 Helvetica (Arabic);}{\f84\fswiss\fcharset186\fprq2 Helvetica Baltic;}{\f85\fswiss\fcharset163\fprq2 Helvetica (Vietnamese);}}{\colortbl;\red0\green0\blue0;" & vbCrLf & _
"\red0\green0\blue255;\red0\green255\blue255;\red0\green255\blue0;\red255\green0\blue255;\red255\green0\blue0;\red255\green255\blue0;\red255\green255\blue255;\red0\green0\blue128;\red0\green128\blue128;\red0\green128\blue0;\red128\green0\blue128;" & vbCrLf & _
"\red128\green0\blue0;\red128\green128\blue0;\red128\green128\blue128;\red192\green192\blue192;}{\stylesheet{\ql \li0\ri0\widctlpar\aspalpha\aspnum\faauto\adjustright\rin0\lin0\itap0 \fs24\lang2057\langfe2057\cgrid\langnp2057\langfenp2057 \snext0 Normal;}" & vbCrLf & _
"{\*\cs10 \additive \ssemihidden Default Paragraph Font;}{\*" & vbCrLf & _
"\ts11\tsrowd\trftsWidthB3\trpaddl108\trpaddr108\trpaddfl3\trpaddft3\trpaddfb3\trpaddfr3\trcbpat1\trcfpat1\tscellwidthfts0\tsvertalt\tsbrdrt\tsbrdrl\tsbrdrb\tsbrdrr\tsbrdrdgl\tsbrdrdgr\tsbrdrh\tsbrdrv " & vbCrLf & _
"\ql \li0\ri0\widctlpar\aspalpha\aspnum\faauto\adjustright\rin0\lin0\itap0 \fs20\lang1024\langfe1024\cgrid\langnp1024\langfenp1024 \snext11 \ssemihidden Normal Table;}}{\*\latentstyles\lsdstimax156\lsdlockeddef0}{\*\rsidtbl \rsid1120033\rsid6620764" & vbCrLf & _
"\rsid11937212}{\*\generator Microsoft Word 11.0.6502;}{\info{\title MEDICAL WARNING }{\author Sam Writer}{\operator Sam Writer}{\creatim\yr2005\mo9\dy27\hr14\min36}{\revtim\yr2005\mo9\dy27\hr14\min38}{\version1}{\edmins2}{\nofpages1}{\nofwords317}" & vbCrLf & _
"{\nofchars1809}{\*\company harbormedia.example}{\nofcharsws2122}{\vern24579}}\paperw11906\paperh16838 \widowctrl\ftnbj\aenddoc\noxlattoyen\expshrtn\noultrlspc\dntblnsbdb\nospaceforul\formshade\horzdoc\dgmargin\dghspace180\dgvspace180\dghorigin1800\dgvorigin1440" & vbCrLf & _
"\dghshow1\dgvshow1\jexpand\viewkind1\viewscale80\pgbrdrhead\pgbrdrfoot\splytwnine\ftnlytwnine\htmautsp\nolnhtadjtbl\useltbaln\alntblind\lytcalctblwd\lyttblrtgr\lnbrkrule\nobrkwrptbl\snaptogridincell\allowfieldendsel\wrppunct" & vbCrLf & _
"\asianbrkrule\rsidroot1120033\newtblstyruls\nogrowautofit \fet0\sectd \linex0\headery708\footery708\colsx708\endnhere\sectlinegrid360\sectdefaultcl\sftnbj {\*\pnseclvl1\pnucrm\pnstart1\pnindent720\pnhang {\pntxta .}}{\*\pnseclvl2" & vbCrLf & _
"\pnucltr\pnstart1\pnindent720\pnhang {\pntxta .}}{\*\pnseclvl3\pndec\pnstart1\pnindent720\pnhang {\pntxta .}}{\*\pnseclvl4\pnlcltr\pnstart1\pnindent720\pnhang {\pntxta )}}{\*\pnseclvl5\pndec\pnstart1\pnindent720\pnhang {\pntxtb (}{\pntxta )}}{\*\pnseclvl6" & vbCrLf & _
"\pnlcltr\pnstart1\pnindent720\pnhang {\pntxtb (}{\pntxta )}}{\*\pnseclvl7\pnlcrm\pnstart1\pnindent720\pnhang {\pntxtb (}{\pntxta )}}{\*\pnseclvl8\pnlcltr\pnstart1\pnindent720\pnhang {\pntxtb (}{\pntxta )}}{\*\pnseclvl9\pnlcrm\pnstart1\pnindent720\pnhang " & vbCrLf & _
"{\pntxtb (}{\pntxta )}}\pard\plain \ql \li0\ri0\widctlpar\aspalpha\aspnum\faauto\adjustright\rin0\lin0\itap0 \fs24\lang2057\langfe2057\cgrid\langnp2057\langfenp2057 {\b\f4\cf6\insrsid1120033 MEDICAL WARNING}{\f4\fs10\cf1\insrsid1120033  \line \line }{" & vbCrLf & _
"\b\f4\fs20\cf1\insrsid1120033 TRAINING \line }{\f4\fs10\cf1\insrsid1120033 \line }{\f4\fs20\cf1\insrsid1120033 " & vbCrLf & _
"Bluewater Software's training plans are based upon statistical norms in demographic data. Each user is not a statistical norm! No two human beings are alike. Bluewater Software doesn't know the personal medical history or fitness level of individual users. There is no way for Bluewater Software to know whether a training plan is suitable for any given user. Only the user can make that determination in consultation with a doctor. \line }{\f4\fs10\cf1\insrsid1120033 \line }{\f4\fs20\cf1\insrsid1120033 Bluewater Software does not warrant that the training plan is fit for any specific user or suitable for any user's specific purpose. \line }{\f4\fs10\cf1\insrsid1120033 \line }{" & vbCrLf & _
"\f4\fs20\cf1\insrsid1120033 Bluewater Software is a computer software company. It is not Licensed to give medical advice. Bluewater Software would never give such advice, even if so qualified, purely on the basis of information furnished in response to a questionnaire. \line }{\f4\fs10\cf1\insrsid1120033 \line }{\f4\fs20\cf1\insrsid1120033 " & vbCrLf & _
"Bluewater Software's training plans should only be used in conjunction with a comprehensive program involving professional advice, nutritional advice and exercise appropriate to each user's age, fitness level and medical history. \line }{" & vbCrLf & _
"\f4\fs10\cf1\insrsid1120033 \line }{\f4\fs20\cf1\insrsid1120033 Bluewater Software shall not be liable for any personal injuries that any user may sustain as a consequence of using Bluewater Software's training plans. Bluewater Software shall not liable for any personal injuries that any user may sustain as a consequence of using the rowing machine, including the user's selection of various exercise options. \line }{\f4\fs10\cf1\insrsid1120033 \line }{\b\f4\fs20\cf1\insrsid1120033 RACING \line " & vbCrLf & _
"}{\f4\fs10\cf1\insrsid1120033 \line }{\f4\fs20\cf1\insrsid1120033 Do not race unless you are in good physical condition. Do not race if, on race day, you feel unwell or have recently been suffering from a physical injury or illness. Indoor rowing racing requires maximal effort and Bluewater Software takes no responsibility for illness or injury caused as a consequence. If you have any doubts, seek medical advice prior to racing. \line }{\f4\fs10\cf1\insrsid1120033 \line }{\b\f4\fs20\cf1\insrsid1120033 PHYSICAL EXERTION}{\f4\fs20\cf1\insrsid1120033  \line }{\f4\fs10\cf1\insrsid1120033 \line }{\f4\fs20\cf1\insrsid1120033 " & vbCrLf & _
"Physical exertion is healthy. Too much physical exertion is unhealthy. It's a fine line that only the user can draw after seeking appropriate professional advice. Users use RowPro entirely at their own risk. \line }{\f4\fs10\cf1\insrsid1120033 \line }{" & vbCrLf & _
"\f4\fs20\cf1\insrsid1120033 Use of RowPro by any user shall constitute the user's acceptance of the foregoing Medical Warning disclaimer. \line \line }{\b\f4\fs18\cf1\insrsid1120033 Bluewater Software}{\b\f4\fs18\cf1\insrsid6620764 " & vbCrLf & _
"\par }{\insrsid1120033 " & vbCrLf & _
"\par }}"
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Returns a full RTF welcome document; like MedicalWarning it is fixed text and must be loaded
    ''' as RTF, not plain text.
    ''' </summary>
    ReadOnly Property Welcome() As String
        Get
            ' Headings use styles s1 and s2 and body paragraphs style s15, all defined in the
            ' stylesheet group near the top, so a new paragraph should copy one of the existing
            ' pard sequences to keep the same look. In the hyperlink field, the text the reader
            ' sees is the fldrslt group and the target is the fldinst group; changing one does not
            ' change the other.
            Return _
           "{\rtf1\ansi\ansicpg1252\uc1\deff0\stshfdbch0\stshfloch0\stshfhich0\stshfbi0\deflang2057\deflangfe2057{\fonttbl{\f0\froman\fcharset0\fprq2{\*\panose 02020603050405020304}Times New Roman;}{\f1\fswiss\fcharset0\fprq2{\*\panose 020b0604020202020204}Arial;}" & vbCrLf & _
           "{\f37\froman\fcharset238\fprq2 Times New Roman CE;}{\f38\froman\fcharset204\fprq2 Times New Roman Cyr;}{\f40\froman\fcharset161\fprq2 Times New Roman Greek;}{\f41\froman\fcharset162\fprq2 Times New Roman Tur;}" & vbCrLf & _
           "{\f42\froman\fcharset177\fprq2 Times New Roman (Hebrew);}{\f43\froman\fcharset178\fprq2 Times New Roman (Arabic);}{\f44\froman\fcharset186\fprq2 Times New Roman Baltic;}{\f45\froman\fcharset163\fprq2 Times New Roman (Vietnamese);}" & vbCrLf & _
           "{\f47\fswiss\fcharset238\fprq2 Arial CE;}{\f48\fswiss\fcharset204\fprq2 Arial Cyr;}{\f50\fswiss\fcharset161\fprq2 Arial Greek;}{\f51\fswiss\fcharset162\fprq2 Arial Tur;}{\f52\fswiss\fcharset177\fprq2 Arial (Hebrew);}" & vbCrLf & _
           "{\f53\fswiss\fcharset178\fprq2 Arial (Arabic);}{\f54\fswiss\fcharset186\fprq2 Arial Baltic;}{\f55\fswiss\fcharset163\fprq2 Arial (Vietnamese);}}{\colortbl;\red0\green0\blue0;\red0\green0\blue255;\red0\green255\blue255;\red0\green255\blue0;" & vbCrLf & _
           "\red255\green0\blue255;\red255\green0\blue0;\red255\green255\blue0;\red255\green255\blue255;\red0\green0\blue128;\red0\green128\blue128;\red0\green128\blue0;\red128\green0\blue128;\red128\green0\blue0;\red128\green128\blue0;\red128\green128\blue128;" & vbCrLf & _
           "\red192\green192\blue192;}{\stylesheet{\ql \li0\ri0\widctlpar\aspalpha\aspnum\faauto\adjustright\rin0\lin0\itap0 \fs24\lang3081\langfe1033\cgrid\langnp3081\langfenp1033 \snext0 Normal;}{" & vbCrLf & _
           "\s1\ql \li0\ri0\keepn\widctlpar\aspalpha\aspnum\faauto\outlinelevel0\adjustright\rin0\lin0\itap0 \b\f1\fs36\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 \sbasedon0 \snext0 heading 1;}{" & vbCrLf & _
           "\s2\ql \li0\ri0\keepn\widctlpar\aspalpha\aspnum\faauto\outlinelevel1\adjustright\rin0\lin0\itap0 \f1\fs28\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 \sbasedon0 \snext0 heading 2;}{\*\cs10 \additive \ssemihidden Default Paragraph Font;}{\*" & vbCrLf & _
           "\ts11\tsrowd\trftsWidthB3\trpaddl108\trpaddr108\trpaddfl3\trpaddft3\trpaddfb3\trpaddfr3\tscellwidthfts0\tsvertalt\tsbrdrt\tsbrdrl\tsbrdrb\tsbrdrr\tsbrdrdgl\tsbrdrdgr\tsbrdrh\tsbrdrv " & vbCrLf & _
           "\ql \li0\ri0\widctlpar\aspalpha\aspnum\faauto\adjustright\rin0\lin0\itap0 \fs20\lang1024\langfe1024\cgrid\langnp1024\langfenp1024 \snext11 \ssemihidden Normal Table;}{\s15\ql \li0\ri0\widctlpar\aspalpha\aspnum\faauto\adjustright\rin0\lin0\itap0 " & vbCrLf & _
           "\f1\fs20\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 \sbasedon0 \snext15 Body Text;}{\*\cs16 \additive \ul\cf2 \sbasedon10 Hyperlink;}}{\*\latentstyles\lsdstimax156\lsdlockeddef0}{\*\rsidtbl \rsid1357\rsid2439257\rsid6178432}{\*\generator Microsoft " & vbCrLf & _
           "Word 11.0.6502;}{\info{\title Important tips for new users \'85}{\author Sam Writer}{\operator Sam Writer}{\creatim\yr2003\mo12\dy10\hr15\min3}{\revtim\yr2006\mo4\dy19\hr13\min31}{\version2}{\edmins5}{\nofpages1}{\nofwords227}{\nofchars1163}" & vbCrLf & _
           "{\*\company Keel Systems}{\nofcharsws1387}{\vern24579}}\paperw11906\paperh16838 \widowctrl\ftnbj\aenddoc\noxlattoyen\expshrtn\noultrlspc\dntblnsbdb\nospaceforul\hyphcaps0\formshade\horzdoc\dgmargin\dghspace180\dgvspace180\dghorigin1800\dgvorigin1440" & vbCrLf & _
           "\dghshow1\dgvshow1\jexpand\viewkind1\viewscale148\viewzk2\pgbrdrhead\pgbrdrfoot\splytwnine\ftnlytwnine\htmautsp\nolnhtadjtbl\useltbaln\alntblind\lytcalctblwd\lyttblrtgr\lnbrkrule\rsidroot6178432 \fet0\sectd " & vbCrLf & _
           "\linex0\headery708\footery708\colsx708\endnhere\sectlinegrid360\sectdefaultcl\sftnbj {\*\pnseclvl1\pnucrm\pnstart1\pnindent720\pnhang {\pntxta .}}{\*\pnseclvl2\pnucltr\pnstart1\pnindent720\pnhang {\pntxta .}}{\*\pnseclvl3\pndec\pnstart1\pnindent720\pnhang" & vbCrLf & _
           "{\pntxta .}}{\*\pnseclvl4\pnlcltr\pnstart1\pnindent720\pnhang {\pntxta )}}{\*\pnseclvl5\pndec\pnstart1\pnindent720\pnhang {\pntxtb (}{\pntxta )}}{\*\pnseclvl6\pnlcltr\pnstart1\pnindent720\pnhang {\pntxtb (}{\pntxta )}}{\*\pnseclvl7" & vbCrLf & _
           "\pnlcrm\pnstart1\pnindent720\pnhang {\pntxtb (}{\pntxta )}}{\*\pnseclvl8\pnlcltr\pnstart1\pnindent720\pnhang {\pntxtb (}{\pntxta )}}{\*\pnseclvl9\pnlcrm\pnstart1\pnindent720\pnhang {\pntxtb (}{\pntxta )}}\pard\plain " & vbCrLf & _
           "\s1\ql \li0\ri0\sb120\sa60\keepn\widctlpar\aspalpha\aspnum\faauto\outlinelevel0\adjustright\rin0\lin0\itap0 \b\f1\fs36\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 {\cf6\insrsid1357 Important tips for new users \'85" & vbCrLf & _
           "\par }\pard\plain \s2\ql \li0\ri0\sb120\sa60\keepn\widctlpar\aspalpha\aspnum\faauto\outlinelevel1\adjustright\rin0\lin0\itap0 \f1\fs28\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 {\b\cf9\insrsid1357 My RowPro" & vbCrLf & _
           "\par }\pard\plain \s15\ql \li0\ri0\sa120\widctlpar\aspalpha\aspnum\faauto\adjustright\rin0\lin0\itap0 \f1\fs20\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 {\insrsid1357 " & vbCrLf & _
           "RowPro enables you to configure your own unique Training Plans, Rowing Log, Custom Rows, and Pace Boats, plus you can choo" & vbCrLf & _
           "se your own User Settings.  You can also export your completed rows direct from your RowPro Rowing Log to your Personal Log on the Concept2 Online Ranking." & vbCrLf & _
           "\par }\pard\plain \s2\ql \li0\ri0\sb120\sa60\keepn\widctlpar\aspalpha\aspnum\faauto\outlinelevel1\adjustright\rin0\lin0\itap0 \f1\fs28\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 {\b\cf9\insrsid1357 Stroke synchronization" & vbCrLf & _
           "\par }\pard\plain \s15\ql \li0\ri0\sa120\widctlpar\aspalpha\aspnum\faauto\adjustright\rin0\lin0\itap0 \f1\fs20\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 {\insrsid1357 RowPro is engineered to synchronize the onscreen rower\rquote s strokes with you as " & vbCrLf & _
           "you row.  However RowPro only learns about each stroke you take once you have completed it, so RowPro uses advanced technology to predict how long your next stroke will take.  When you row at a steady stroke rate, these predictions are very accurate and t" & vbCrLf & _
           "he onscreen rower synchronizes with your stroke action.  When you change your stroke rate, the onscreen rower takes a stroke or two to re-synchronize with you." & vbCrLf & _
           "\par }\pard\plain \s2\ql \li0\ri0\sb120\sa60\keepn\widctlpar\aspalpha\aspnum\faauto\outlinelevel1\adjustright\rin0\lin0\itap0 \f1\fs28\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 {\b\cf9\insrsid1357 An invitation" & vbCrLf & _
           "\par }\pard\plain \s15\ql \li0\ri0\widctlpar\aspalpha\aspnum\faauto\adjustright\rin0\lin0\itap0 \f1\fs20\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 {\insrsid1357 Bluewater Software invites you to join our online rowing club }{\b\insrsid1357 RowPro Rowers}{" & vbCrLf & _
           "\insrsid1357 .  It\rquote s free, it\rquote s easy, and it\rquote s fun!  Check }{\field\fldedit{\*\fldinst {\insrsid1357 HYPERLINK 'http://www.bluewater.example/'}{\insrsid6178432 {\*\datafield " & vbCrLf & _
           "00d0c9ea79f9bace118c8200aa004ba90b0200000003000000e0c9ea79f9bace118c8200aa004ba90b3c00000068007400740070003a002f002f007700770077002e0062006c0075006500770061007400650072002e006500780061006d0070006c0065002f0000000066}}}{\fldrslt {" & vbCrLf & _
           "\cs16\f0\fs24\ul\cf2\insrsid1357 www.bluewater.example}}}{\insrsid1357  for details.\tab " & vbCrLf & _
           "\par }{\insrsid1357 " & vbCrLf & _
           "\par }\pard\plain \s1\ql \li0\ri0\sb120\sa60\keepn\widctlpar\aspalpha\aspnum\faauto\outlinelevel0\adjustright\rin0\lin0\itap0\pararsid1357 \b\f1\fs36\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 {\cf6\insrsid1357 Context-sensitive Help \'85" & vbCrLf & _
           "\par }\pard\plain \s2\ql \li0\ri0\sa60\keepn\widctlpar\aspalpha\aspnum\faauto\outlinelevel1\adjustright\rin0\lin0\itap0\pararsid4216979 \f1\fs28\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 {\fs20\insrsid1357 " & vbCrLf & _
           "RowPro now provides context-sensitive help.  Simply press F1 on your keyboard to get context-sensitive help." & vbCrLf & _
           "\par Context-sensitive help is available for the In-Row Display and for the major dialog boxes like Session Setup and the Control Center." & vbCrLf & _
           "\par }{\fs20\insrsid1357\charrsid4464567 Alternatively you can open RowPro Help by clicking the Help Index button on the menu bar at the top of the RowPro In-Row Display." & vbCrLf & _
           "\par }\pard\plain \s15\ql \li0\ri0\widctlpar\aspalpha\aspnum\faauto\adjustright\rin0\lin0\itap0 \f1\fs20\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 {\insrsid1357 " & vbCrLf & _
           "\par }}"
        End Get
    End Property


    ''' <summary>
    ''' Returns a full RTF document shown after an evaluation; its two links are literal text inside
    ''' the document, not built from AssistEmail or the other properties.
    ''' </summary>
    ReadOnly Property EvaluationFeedback() As String
        Get
            ' Each link is a field whose visible text sits in fldrslt and whose target sits in
            ' fldinst, followed by a hex datafield block; when changing a link, update both
            ' visible and target text and leave the hex block intact rather than hand-editing it.
            Return _
            "{\rtf1\ansi\ansicpg1252\uc1\deff0\stshfdbch0\stshfloch0\stshfhich0\stshfbi0\deflang2057\deflangfe2057{\fonttbl{\f0\froman\fcharset0\fprq2{\*\panose 02020603050405020304}Times New Roman;}{\f1\fswiss\fcharset0\fprq2{\*\panose 020b0604020202020204}Arial;}" & vbCrLf & _
            "{\f37\froman\fcharset238\fprq2 Times New Roman CE;}{\f38\froman\fcharset204\fprq2 Times New Roman Cyr;}{\f40\froman\fcharset161\fprq2 Times New Roman Greek;}{\f41\froman\fcharset162\fprq2 Times New Roman Tur;}" & vbCrLf & _
            "{\f42\froman\fcharset177\fprq2 Times New Roman (Hebrew);}{\f43\froman\fcharset178\fprq2 Times New Roman (Arabic);}{\f44\froman\fcharset186\fprq2 Times New Roman Baltic;}{\f45\froman\fcharset163\fprq2 Times New Roman (Vietnamese);}" & vbCrLf & _
            "{\f47\fswiss\fcharset238\fprq2 Arial CE;}{\f48\fswiss\fcharset204\fprq2 Arial Cyr;}{\f50\fswiss\fcharset161\fprq2 Arial Greek;}{\f51\fswiss\fcharset162\fprq2 Arial Tur;}{\f52\fswiss\fcharset177\fprq2 Arial (Hebrew);}" & vbCrLf & _
            "{\f53\fswiss\fcharset178\fprq2 Arial (Arabic);}{\f54\fswiss\fcharset186\fprq2 Arial Baltic;}{\f55\fswiss\fcharset163\fprq2 Arial (Vietnamese);}}{\colortbl;\red0\green0\blue0;\red0\green0\blue255;\red0\green255\blue255;\red0\green255\blue0;" & vbCrLf & _
            "\red255\green0\blue255;\red255\green0\blue0;\red255\green255\blue0;\red255\green255\blue255;\red0\green0\blue128;\red0\green128\blue128;\red0\green128\blue0;\red128\green0\blue128;\red128\green0\blue0;\red128\green128\blue0;\red128\green128\blue128;" & vbCrLf & _
            "\red192\green192\blue192;}{\stylesheet{\ql \li0\ri0\widctlpar\aspalpha\aspnum\faauto\adjustright\rin0\lin0\itap0 \fs24\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 \snext0 \styrsid12727905 Normal;}{" & vbCrLf & _
            "\s1\ql \li0\ri0\keepn\widctlpar\aspalpha\aspnum\faauto\outlinelevel0\adjustright\rin0\lin0\itap0 \b\f1\fs36\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 \sbasedon0 \snext0 \styrsid12727905 heading 1;}{" & vbCrLf & _
            "\s2\ql \li0\ri0\keepn\widctlpar\aspalpha\aspnum\faauto\outlinelevel1\adjustright\rin0\lin0\itap0 \f1\fs28\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 \sbasedon0 \snext0 \styrsid12727905 heading 2;}{\*\cs10 \additive \ssemihidden " & vbCrLf & _
            "Default Paragraph Font;}{\*\ts11\tsrowd\trftsWidthB3\trpaddl108\trpaddr108\trpaddfl3\trpaddft3\trpaddfb3\trpaddfr3\tscellwidthfts0\tsvertalt\tsbrdrt\tsbrdrl\tsbrdrb\tsbrdrr\tsbrdrdgl\tsbrdrdgr\tsbrdrh\tsbrdrv " & vbCrLf & _
            "\ql \li0\ri0\widctlpar\aspalpha\aspnum\faauto\adjustright\rin0\lin0\itap0 \fs20\lang1024\langfe1024\cgrid\langnp1024\langfenp1024 \snext11 \ssemihidden Normal Table;}{\*\cs15 \additive \ul\cf2 \sbasedon10 \styrsid12727905 Hyperlink;}}" & vbCrLf & _
            "{\*\latentstyles\lsdstimax156\lsdlockeddef0}{\*\rsidtbl \rsid6620764\rsid11937212\rsid12727905}{\*\generator Microsoft Word 11.0.6502;}{\info{\title All OK}{\author Sam Writer}{\operator Sam Writer}{\creatim\yr2005\mo9\dy20\hr14\min36}" & vbCrLf & _
            "{\revtim\yr2005\mo9\dy20\hr14\min36}{\version1}{\edmins0}{\nofpages1}{\nofwords65}{\nofchars375}{\*\company harbormedia.example}{\nofcharsws439}{\vern24579}}\paperw11906\paperh16838 " & vbCrLf & _
            "\widowctrl\ftnbj\aenddoc\noxlattoyen\expshrtn\noultrlspc\dntblnsbdb\nospaceforul\formshade\horzdoc\dgmargin\dghspace180\dgvspace180\dghorigin1800\dgvorigin1440\dghshow1\dgvshow1" & vbCrLf & _
            "\jexpand\viewkind1\viewscale80\pgbrdrhead\pgbrdrfoot\splytwnine\ftnlytwnine\htmautsp\nolnhtadjtbl\useltbaln\alntblind\lytcalctblwd\lyttblrtgr\lnbrkrule\nobrkwrptbl\snaptogridincell\allowfieldendsel\wrppunct" & vbCrLf & _
            "\asianbrkrule\rsidroot12727905\newtblstyruls\nogrowautofit \fet0\sectd \linex0\headery708\footery708\colsx708\endnhere\sectlinegrid360\sectdefaultcl\sftnbj {\*\pnseclvl1\pnucrm\pnstart1\pnindent720\pnhang {\pntxta .}}{\*\pnseclvl2" & vbCrLf & _
            "\pnucltr\pnstart1\pnindent720\pnhang {\pntxta .}}{\*\pnseclvl3\pndec\pnstart1\pnindent720\pnhang {\pntxta .}}{\*\pnseclvl4\pnlcltr\pnstart1\pnindent720\pnhang {\pntxta )}}{\*\pnseclvl5\pndec\pnstart1\pnindent720\pnhang {\pntxtb (}{\pntxta )}}{\*\pnseclvl6" & vbCrLf & _
            "\pnlcltr\pnstart1\pnindent720\pnhang {\pntxtb (}{\pntxta )}}{\*\pnseclvl7\pnlcrm\pnstart1\pnindent720\pnhang {\pntxtb (}{\pntxta )}}{\*\pnseclvl8\pnlcltr\pnstart1\pnindent720\pnhang {\pntxtb (}{\pntxta )}}{\*\pnseclvl9\pnlcrm\pnstart1\pnindent720\pnhang " & vbCrLf & _
            "{\pntxtb (}{\pntxta )}}\pard\plain \s1\ql \li0\ri0\sb120\sa60\keepn\widctlpar\aspalpha\aspnum\faauto\outlinelevel0\adjustright\rin0\lin0\itap0\pararsid12727905 \b\f1\fs36\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 {\cf6\insrsid12727905 All OK?" & vbCrLf & _
            " " & vbCrLf & _
            "\par }\pard\plain \s2\ql \li0\ri0\sb120\sa60\keepn\widctlpar\aspalpha\aspnum\faauto\outlinelevel1\adjustright\rin0\lin0\itap0\pararsid12727905 \f1\fs28\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 {\fs20\insrsid12727905 " & vbCrLf & _
            "How was your evaluation?  If you had any problems or need any information or advice, please contact }{\field\flddirty{\*\fldinst {\fs20\insrsid12727905 HYPERLINK 'mailto:assist@bluewater.example'}{\fs20\insrsid12727905\charrsid16678554 {\*\datafield " & vbCrLf & _
            "00d0c9ea79f95149e69d57fb2ad08119a63a62e76d30ae6dbfa70b8df46b86c691fd79f5ba2e828c6d1d01b07bf454ce4fd6a1dc6d9eb5cd0f3c0707888ed9a8bb5f1d638dbf3ff3d74aabbaabefac071a70b757504ea37be87ec90f63b142bd066143a46e1d74846bb041a6ec58cf75f3806ab1bf1aaae153ae622b080b1b" & vbCrLf & _
            "62006c0075006500770061007400650072002e006500780061006d0070006c006500000000}}}{\fldrslt {\cs15\fs20\ul\cf2\insrsid12727905\charrsid16678554 assist@bluewater.example}}}{\fs20\insrsid12727905  now." & vbCrLf & _
            "\par }{\fs20\insrsid12727905\charrsid16123806 If you\rquote re ready to purchase RowPro, please visit our online store at }{\field\flddirty{\*\fldinst {\fs20\insrsid12727905  HYPERLINK 'http://www.bluewater.example' }{\fs20\insrsid12727905\charrsid16678554 " & vbCrLf & _
            "{\*\datafield " & vbCrLf & _
            "00d0c9ea79f90870107689bb13d6f40a5f118cc828b907fb48c2ce1a9212d20c92527839c0810b99fcdbabbc8de1e64778a5465a53c53aa9269dad5625ce3d1a61e47a5f7ffb5eade4379a54f644ccebe1cf58e61d7d2945b69a05b01453c79682af5b4e2a43c6d5d58867aa944fca96615e3cf25be0b4b9165c6d330ff02d" & vbCrLf & _
            "7400650072002e006500780061006d0070006c0065002f00000000}}}{\fldrslt {\cs15\fs20\ul\cf2\insrsid12727905\charrsid16678554 www.bluewater.example}}}{\fs20\insrsid12727905 ." & vbCrLf & _
            "\par }\pard\plain \ql \li0\ri0\widctlpar\aspalpha\aspnum\faauto\adjustright\rin0\lin0\itap0\pararsid12727905 \fs24\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 {\insrsid12727905\charrsid16123806 " & vbCrLf & _
            "\par }\pard\plain \s2\ql \li0\ri0\sb120\sa60\keepn\widctlpar\aspalpha\aspnum\faauto\outlinelevel1\adjustright\rin0\lin0\itap0\pararsid12727905 \f1\fs28\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 {\b\cf9\insrsid12727905\charrsid16123806 " & vbCrLf & _
            "Thank you for evaluating RowPro." & vbCrLf & _
            "\par }\pard\plain \ql \li0\ri0\widctlpar\aspalpha\aspnum\faauto\adjustright\rin0\lin0\itap0\pararsid12727905 \fs24\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 {\insrsid12727905\charrsid16123806 " & vbCrLf & _
            "\par }\pard\plain \s2\ql \li0\ri0\keepn\widctlpar\aspalpha\aspnum\faauto\outlinelevel1\adjustright\rin0\lin0\itap0\pararsid12727905 \f1\fs28\lang5129\langfe1033\cgrid\langnp5129\langfenp1033 {\fs20\insrsid12727905\charrsid12727905 For more information" & vbCrLf & _
            ", see the Installation and Evaluation Guide in RowPro Help.}{\fs20\insrsid6620764\charrsid12727905 " & vbCrLf & _
            "\par }}"
        End Get
     End Property

    ''' <summary>
    ''' Builds a plain-text diagnostic report every time it is read, so each read repeats the WMI,
    ''' registry, license, device and database queries; cache the result if it is needed more than
    ''' once.
    ''' </summary>
    ReadOnly Property SystemInfo() As String
        Get

            ' Created before On Error Resume Next takes effect, so a failure while constructing
            ' the WMI helper is thrown to the caller instead of being skipped.
            Dim objWMI As New clsWMI
            ' From here on a failing statement is skipped and execution continues with the next
            ' one, so a failed query simply drops that report line and the rest of the report is
            ' still produced. An error inside the users loop moves on to the next statement in the
            ' same way.
            On Error Resume Next

            ' Starts as Nothing; VB's & treats Nothing as an empty string, so the first AddLine
            ' works without initialising it.
            Dim s As String
            With objWMI
                ' Only this first heading passes False, so it is the only line with no five-space
                ' indent; all later headings and values are indented.
                AddLine(s, "COMPUTER SETTINGS", False)
                ' Each label is padded to 20 characters so the values line up in one column:
                ' "Computer Name:" has 14 characters and gets 6 spaces of padding.
                AddLine(s, "Computer Name:".PadRight(20) & .ComputerName)
                AddLine(s, "Manufacturer:".PadRight(20) & .Manufacturer)
                AddLine(s, "Computer Model:".PadRight(20) & .Model)
                AddLine(s, "OS Name:".PadRight(20) & .OSName)
                AddLine(s, "OS Version:".PadRight(20) & .OSVersion & " " & Environment.OSVersion.ServicePack)
                AddLine(s, "System Type:".PadRight(20) & .SystemType)
                ' Integer division drops any remainder before "KB" is appended; a raw value of
                ' 3000 would show as 2KB.
                AddLine(s, "Physical Memory:".PadRight(20) & .TotalPhysicalMemory \ 1024 & "KB")
                AddLine(s, "Windows Directory:".PadRight(20) & .WindowsDirectory)
                AddLine(s, "CPU:".PadRight(20) & .CPUName)
                AddLine(s, "Clock Speed:".PadRight(20) & .CPUClockSpeed & "Mhz")
                ' Uses only the primary screen's full bounds, so on a multi-monitor system the
                ' other displays are not reported; 1920 by 1080 bounds print as 1920x1080.
                AddLine(s, "Resolution:".PadRight(20) & System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width & "x" & System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height)
                AddLine(s, "")

                AddLine(s, "ENVIRONMENT")
                AddLine(s, ".NET Framework:".PadRight(20) & System.Environment.Version.ToString)
                ' The third argument makes GetValue return "Unknown" when the key exists but the
                ' value does not; if the key itself is absent GetValue returns Nothing, and the
                ' line then shows the label with an empty value.
                AddLine(s, "MDAC Version:".PadRight(20) & Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\DataAccess", "Version", "Unknown"))
                ' Reports the display name of the current region, which depends on the user's
                ' regional settings rather than on anything the program stores.
                AddLine(s, "Current Region:".PadRight(20) & RegionInfo.CurrentRegion.DisplayName)
                AddLine(s, "")

                AddLine(s, "ROWPRO SETTINGS")
                ' The same license window title is printed again under PRODUCT KEY INFO, so the
                ' report shows it twice.
                AddLine(s, "Edition:".PadRight(20) & RowProLicense.GetInstance.WindowTitle)
                ' IIf appends " Beta" after the build version only when blnBetaCopy is true;
                ' otherwise the empty string is added.
                AddLine(s, "Version:".PadRight(20) & GetVersion(VersionType.Build) & IIf(blnBetaCopy, " Beta", ""))
                ' Queries the database directly on every read, so if the database is unavailable
                ' this line fails and On Error Resume Next drops it from the report.
                AddLine(s, "DB Version:".PadRight(20) & db.GetLong("SELECT DBVersion FROM RowProGeneral"))
                AddLine(s, "Resolution:".PadRight(20) & Config.Resolution)
                AddLine(s, "Speed (fps):".PadRight(20) & intFPS)
                AddLine(s, "Race Server:".PadRight(20) & Config.RaceServer)
                ' The PMInfo singleton is fetched again on each of these five lines rather than
                ' held in a local; each call goes through its GetInstance.
                AddLine(s, "PM Version:".PadRight(20) & PMInfo.GetInstance.PMLabel)
                AddLine(s, "Serial No:".PadRight(20) & PMInfo.GetInstance.SerialNumber)
                AddLine(s, "Hardware:".PadRight(20) & PMInfo.GetInstance.HardwareVersion)
                AddLine(s, "Firmware:".PadRight(20) & PMInfo.GetInstance.FirmwareVersion)
                AddLine(s, "Screen Content:".PadRight(20) & PMInfo.GetInstance.ScreenContentVersion)
                AddLine(s, "")

                AddLine(s, "PRODUCT KEY INFO")
                AddLine(s, "Edition:".PadRight(20) & RowProLicense.GetInstance.WindowTitle)
                ' Prints whatever number the license field holds for users, with no mapping to
                ' "Not Set" like the ergs line below.
                AddLine(s, "No Users:".PadRight(20) & LicenseInfo.GetLFNumber(PPP_Definitions.NumberField.NoUsers))
                ' IIf always evaluates both branches, so the ergs field is read twice, once for
                ' the test and once for the value. An empty string prints "Not Set"; any other
                ' value prints as returned.
                AddLine(s, "No Ergs:".PadRight(20) & IIf(LicenseInfo.GetLFString(PPP_Definitions.CharacterField.NoErgs, 2) = "", "Not Set", LicenseInfo.GetLFString(PPP_Definitions.CharacterField.NoErgs, 2)))
                ' Date.MinValue is treated as "no expiry" and prints "Never"; any other date is
                ' formatted as a short date in the current culture. As with all IIf calls, both
                ' branches are evaluated, so the date is read twice even when it is MinValue.
                AddLine(s, "Expires:".PadRight(20) & IIf(LicenseInfo.GetLFDate(PPP_Definitions.DateField.ExpiryDate, 0) = Date.MinValue, "Never", Format(LicenseInfo.GetLFDate(PPP_Definitions.DateField.ExpiryDate, 0), "Short Date")))
                ' Reads the registration name from the license with 50 passed as the second
                ' argument, printed as returned.
                AddLine(s, "Registered To:".PadRight(20) & LicenseInfo.GetLFString(PPP_Definitions.CharacterField.VAR_NAME, 50))
                ' Joins two license numbers with a hyphen; if the first were 12 and the second
                ' 3456 the line would read "12-3456".
                AddLine(s, "Serial Number:".PadRight(20) & RowProLicense.GetInstance.CodeEntryNumber & "-" & RowProLicense.GetInstance.SerialNumber)
                AddLine(s, "")

                AddLine(s, "USERS")

                ' Lists one line per row returned for the user list query; an empty table adds no
                ' lines but the blank line and return below still run.
                For Each row As DataRow In clsUser.GetUserList(False, User.UserOrigin.RowProAndLogbook).Rows
                    ' Each row prints as Login (UserID) - NoRows, so a login "ann" with ID 4 and
                    ' 17 rows shows as "ann (4) - 17"; the column names must match those returned
                    ' by GetUserList.
                    AddLine(s, row("Login") & " (" & row("UserID") & ") - " & row("NoRows"))
                Next

                AddLine(s, "")
                ' The report ends with the blank line added above, so it always finishes with an
                ' indented empty line and a CRLF.
                Return s
            End With
        End Get
    End Property

    ''' <summary>
    ''' Text is ByRef so each call appends to the caller's accumulating string; NewText is also
    ''' ByRef, but callers pass expressions, which VB copies into a temporary, so their values are
    ''' never changed.
    ''' </summary>
    Private Sub AddLine(ByRef Text As String, ByRef NewText As String, Optional ByVal Indent As Boolean = True)

        ' Each line is prefixed with five spaces when Indent is true (the default) and always ends
        ' with CRLF; appending "OS Name:" to an empty Text gives five spaces, the label and a line
        ' break.
        Text = Text & IIf(Indent, "     ", "") & NewText & vbCrLf

    End Sub

#End Region


End Class
