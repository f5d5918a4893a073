' Exposes localized strings stored in the assembly's embedded resource set as shared read-only
' properties, one per resource key. A single ResourceManager is created on first use by the
' ResourceManager property and cached in a shared field, and it serves every lookup. Each string
' property passes its own literal key, plus the shared culture field, to GetString. The Culture
' property writes that same field, so setting it before reading strings changes the language of
' every later lookup in the program. Nothing is cached per string: each property read performs a
' fresh resource lookup.
Option Explicit On 
Imports System


Namespace ZennoTra_Premium
    ''' <summary>
    ''' The generator attribute marks the class as tool output, so regenerating it from its resource
    ''' file replaces hand edits; new keys belong in that file. DebuggerNonUserCode makes the
    ''' debugger pass over these getters while Just My Code is enabled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class WSResource


        ''' <summary>
        ''' Holds the one ResourceManager shared by every property. It stays Nothing until the
        ''' ResourceManager property is first read, so no manager exists until a string or the
        ''' manager itself is requested.
        ''' </summary>
        Private Shared resourceMan As System.Resources.ResourceManager

        ''' <summary>
        ''' Culture handed to every GetString call. While it is Nothing, the manager uses the
        ''' calling thread's CurrentUICulture, so different threads can get different languages.
        ''' Once it is set, it overrides that for all threads, because the field is Shared.
        ''' </summary>
        Private Shared resourceCulture As System.Globalization.CultureInfo

        ''' <summary>
        ''' All members are Shared and keep their state in shared fields, so an instance created
        ''' here carries no data of its own. Friend scope limits construction to this assembly.
        ''' </summary>
        Friend Sub New()
        End Sub

        ''' <summary>
        ''' EditorBrowsable Advanced only hides the member from default IntelliSense listings; it
        ''' does not change who can call it.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As System.Resources.ResourceManager
            Get
                ' Only the first read finds the field empty and builds the manager. Later reads
                ' return the cached instance, so every string property shares one manager and its
                ' resource-set cache.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' The base name must equal the embedded resource's manifest name without the
                    ' .resources extension, and GetType(WSResource).Assembly selects the assembly
                    ' that holds it. If the root namespace or resource file is renamed so the
                    ' names no longer agree, this constructor still succeeds. The failure surfaces
                    ' only at the first GetString, as a MissingManifestResourceException.
                    Dim temp As System.Resources.ResourceManager = New System.Resources.ResourceManager("ZennoTra_Premium.WSResource", GetType(WSResource).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' Shared culture override for every lookup in this class. Assigning it affects strings
        ''' read afterwards, not strings callers have already fetched and stored. Assigning Nothing
        ''' restores use of the thread's CurrentUICulture.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal Value As System.Globalization.CultureInfo)
                ' The value is not validated, so any CultureInfo is accepted, including one with
                ' no matching satellite assembly. Lookups then fall back through parent cultures
                ' to the neutral resources embedded in this assembly.
                resourceCulture = Value
            End Set
        End Property

        ''' <summary>
        ''' Every string property follows this pattern. The literal passed to GetString is the
        ''' resource key, matched case-sensitively, and it is independent of the property name.
        ''' Renaming the property leaves the lookup unchanged, while editing the literal needs a
        ''' matching entry in the resource file. If the key is absent from every culture in the
        ''' fallback chain, GetString returns Nothing instead of throwing.
        ''' </summary>
        Friend Shared ReadOnly Property FrmDactivity_Minute() As String
            Get
                ' For example, with Culture set to fr-CA, this lookup tries the fr-CA resources,
                ' then fr, then the neutral set embedded in this assembly, and returns the first
                ' match it finds.
                Return ResourceManager.GetString("FrmDactivity_Minute", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmFeedback_NameError() As String
            Get
                ' A missing key yields Nothing. VB's & operator treats Nothing as an empty string,
                ' so concatenating the result hides the gap, but calling a String method on the
                ' result throws NullReferenceException.
                Return ResourceManager.GetString("FrmFeedback_NameError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmFeedback_NoMail() As String
            Get
                ' The manager keeps each resource set once it has loaded it, so repeated reads of
                ' this or any other property do not reread the embedded stream.
                Return ResourceManager.GetString("FrmFeedback_NoMail", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmFeedback_ThankYou() As String
            Get
                Return ResourceManager.GetString("FrmFeedback_ThankYou", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmIdentity_EmptySerial() As String
            Get
                Return ResourceManager.GetString("FrmIdentity_EmptySerial", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmIdentityThankYou() As String
            Get
                ' Unlike most neighbours, this key has no underscore after its prefix. The literal
                ' must stay exactly as written for the lookup to find the entry.
                Return ResourceManager.GetString("FrmIdentityThankYou", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmMySplashFreeTrial() As String
            Get
                ' FrmMySplashFreeTrial and the following FrmMySplashRemaining also omit the
                ' underscore, so any bulk rename of prefixes has to treat these keys separately.
                Return ResourceManager.GetString("FrmMySplashFreeTrial", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmMySplashRemaining() As String
            Get
                Return ResourceManager.GetString("FrmMySplashRemaining", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmPolicy_NoDuration() As String
            Get
                ' GetString returns the stored text unchanged. Any substitution of values into
                ' these policy messages happens in the calling code, not here.
                Return ResourceManager.GetString("FrmPolicy_NoDuration", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmPolicy_ProcessExist() As String
            Get
                Return ResourceManager.GetString("FrmPolicy_ProcessExist", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmProcessWatch_AccessDenied() As String
            Get
                Return ResourceManager.GetString("FrmProcessWatch_AccessDenied", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmProcessWatch_info() As String
            Get
                ' This key ends in a lowercase "info". Because matching is case-sensitive,
                ' changing the literal's case alone makes the lookup return Nothing.
                Return ResourceManager.GetString("FrmProcessWatch_info", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmSoftReport_UnknownProgram() As String
            Get
                Return ResourceManager.GetString("FrmSoftReport_UnknownProgram", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmStandBy_Hibernate() As String
            Get
                Return ResourceManager.GetString("FrmStandBy_Hibernate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmStandBy_Sleep() As String
            Get
                Return ResourceManager.GetString("FrmStandBy_Sleep", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_15LCD() As String
            Get
                ' The key starts with a digit after the underscore. That is allowed because
                ' resource keys are arbitrary strings; only the property name has to begin with a
                ' letter to be a valid identifier.
                Return ResourceManager.GetString("FrmWizard_15LCD", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_17LCD() As String
            Get
                Return ResourceManager.GetString("FrmWizard_17LCD", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_17P() As String
            Get
                ' FrmWizard_17P and FrmWizard_17LCD differ only in their suffix. Swapping the two
                ' literals between properties would still compile and would show the other entry
                ' without any error.
                Return ResourceManager.GetString("FrmWizard_17P", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_19LCD() As String
            Get
                Return ResourceManager.GetString("FrmWizard_19LCD", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_19P() As String
            Get
                Return ResourceManager.GetString("FrmWizard_19P", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_22LCD() As String
            Get
                Return ResourceManager.GetString("FrmWizard_22LCD", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_Battery() As String
            Get
                ' Battery, BatteryDetected and NoBatteryDetected are three separate entries. No
                ' property derives one from another, so each needs its own translation in every
                ' satellite resource set.
                Return ResourceManager.GetString("FrmWizard_Battery", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_BatteryDetected() As String
            Get
                Return ResourceManager.GetString("FrmWizard_BatteryDetected", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_BIOS() As String
            Get
                Return ResourceManager.GetString("FrmWizard_BIOS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_Card() As String
            Get
                Return ResourceManager.GetString("FrmWizard_Card", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_Dualcore() As String
            Get
                Return ResourceManager.GetString("FrmWizard_Dualcore", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_GraphicCards() As String
            Get
                Return ResourceManager.GetString("FrmWizard_GraphicCards", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_Harddrive() As String
            Get
                Return ResourceManager.GetString("FrmWizard_Harddrive", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_HD() As String
            Get
                Return ResourceManager.GetString("FrmWizard_HD", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_Model() As String
            Get
                Return ResourceManager.GetString("FrmWizard_Model", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_Monitor() As String
            Get
                Return ResourceManager.GetString("FrmWizard_Monitor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_MonitorDetected() As String
            Get
                Return ResourceManager.GetString("FrmWizard_MonitorDetected", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_NoBatteryDetected() As String
            Get
                Return ResourceManager.GetString("FrmWizard_NoBatteryDetected", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_Processor() As String
            Get
                Return ResourceManager.GetString("FrmWizard_Processor", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_ProcessorDetected() As String
            Get
                Return ResourceManager.GetString("FrmWizard_ProcessorDetected", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_Release() As String
            Get
                Return ResourceManager.GetString("FrmWizard_Release", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_SizeHD() As String
            Get
                Return ResourceManager.GetString("FrmWizard_SizeHD", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_Talk() As String
            Get
                Return ResourceManager.GetString("FrmWizard_Talk", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_Talk2() As String
            Get
                ' Talk and Talk2 are likewise independent keys. Nothing here joins them, so how
                ' they are combined is decided by the code that reads both.
                Return ResourceManager.GetString("FrmWizard_Talk2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FrmWizard_TypeHD() As String
            Get
                Return ResourceManager.GetString("FrmWizard_TypeHD", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Globfunc_BasedOn() As String
            Get
                ' Keys in this group mix the prefixes Globfunc_ and GlobFunc_. Because matching is
                ' case-sensitive, each literal must keep the resource file's spelling, and
                ' normalising the case of a literal alone makes its getter return Nothing.
                Return ResourceManager.GetString("Globfunc_BasedOn", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Globfunc_CostTotal() As String
            Get
                Return ResourceManager.GetString("Globfunc_CostTotal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_FromBegining() As String
            Get
                Return ResourceManager.GetString("GlobFunc_FromBegining", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Globfunc_HardwareModif() As String
            Get
                Return ResourceManager.GetString("Globfunc_HardwareModif", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_Months() As String
            Get
                Return ResourceManager.GetString("GlobFunc_Months", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Globfunc_NewHardware() As String
            Get
                Return ResourceManager.GetString("Globfunc_NewHardware", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Globfunc_NoCosts() As String
            Get
                Return ResourceManager.GetString("Globfunc_NoCosts", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Globfunc_NoCosts2() As String
            Get
                Return ResourceManager.GetString("Globfunc_NoCosts2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_NotEnoughData() As String
            Get
                Return ResourceManager.GetString("GlobFunc_NotEnoughData", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_OnAPeriodOf() As String
            Get
                Return ResourceManager.GetString("GlobFunc_OnAPeriodOf", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_OnDATE() As String
            Get
                Return ResourceManager.GetString("GlobFunc_OnDATE", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Globfunc_Registry() As String
            Get
                Return ResourceManager.GetString("Globfunc_Registry", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Globfunc_SavingTotal() As String
            Get
                Return ResourceManager.GetString("Globfunc_SavingTotal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_SoFar() As String
            Get
                Return ResourceManager.GetString("GlobFunc_SoFar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_TheLast() As String
            Get
                Return ResourceManager.GetString("GlobFunc_TheLast", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_UsingYourDataIProjectInOneYear() As String
            Get
                Return ResourceManager.GetString("GlobFunc_UsingYourDataIProjectInOneYear", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Globfunc_ZennoTraSaved() As String
            Get
                ' Globfunc_ZennoTraSaved and the nearby GlobFunc_ZennoTraWillSaveATotalOf differ
                ' in prefix case as well as in text, so a search for one prefix spelling will not
                ' find both.
                Return ResourceManager.GetString("Globfunc_ZennoTraSaved", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_ZennoTraWillSaveATotalOf() As String
            Get
                Return ResourceManager.GetString("GlobFunc_ZennoTraWillSaveATotalOf", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Globfunc_WastesTotal() As String
            Get
                Return ResourceManager.GetString("Globfunc_WastesTotal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Globfunc_WouldYou() As String
            Get
                Return ResourceManager.GetString("Globfunc_WouldYou", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_WSNeedLearn() As String
            Get
                Return ResourceManager.GetString("GlobFunc_WSNeedLearn", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_YourComputerAlreadyCostATotalOf() As String
            Get
                Return ResourceManager.GetString("GlobFunc_YourComputerAlreadyCostATotalOf", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_YourComputerConsumedATotalOf() As String
            Get
                Return ResourceManager.GetString("GlobFunc_YourComputerConsumedATotalOf", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_YourComputerHasSaved() As String
            Get
                Return ResourceManager.GetString("GlobFunc_YourComputerHasSaved", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_YourComputerHasWasted() As String
            Get
                Return ResourceManager.GetString("GlobFunc_YourComputerHasWasted", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_YourComputerWasMostActive() As String
            Get
                ' This long run of GlobFunc_YourComputer keys is looked up one key per property.
                ' Adding a sentence of this kind needs both a resource entry and a getter; a
                ' getter without an entry returns Nothing.
                Return ResourceManager.GetString("GlobFunc_YourComputerWasMostActive", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_YourComputerWasOnAndActive() As String
            Get
                Return ResourceManager.GetString("GlobFunc_YourComputerWasOnAndActive", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_YourComputerWasOnAndInactive() As String
            Get
                Return ResourceManager.GetString("GlobFunc_YourComputerWasOnAndInactive", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_YourComputerWasSleepingOrOff() As String
            Get
                Return ResourceManager.GetString("GlobFunc_YourComputerWasSleepingOrOff", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_YourComputerWastedTheMostEnergy() As String
            Get
                Return ResourceManager.GetString("GlobFunc_YourComputerWastedTheMostEnergy", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_YourComputerWasTurnedOn() As String
            Get
                Return ResourceManager.GetString("GlobFunc_YourComputerWasTurnedOn", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_YourComputerWillConsumeATotalOf() As String
            Get
                Return ResourceManager.GetString("GlobFunc_YourComputerWillConsumeATotalOf", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GlobFunc_YourComputerWillWasteATotalOf() As String
            Get
                Return ResourceManager.GetString("GlobFunc_YourComputerWillWasteATotalOf", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Globfunc_YourCompWasted() As String
            Get
                Return ResourceManager.GetString("Globfunc_YourCompWasted", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Mainmodule_Dmanifest() As String
            Get
                ' Getters call the ResourceManager property rather than the field, so these
                ' strings resolve correctly even when they are the first members of the class ever
                ' read.
                Return ResourceManager.GetString("Mainmodule_Dmanifest", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Mainmodule_Manifestdone() As String
            Get
                Return ResourceManager.GetString("Mainmodule_Manifestdone", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Mainmodule_NoConnect() As String
            Get
                Return ResourceManager.GetString("Mainmodule_NoConnect", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Mainmodule_NoMDAC() As String
            Get
                Return ResourceManager.GetString("Mainmodule_NoMDAC", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Mainmodule_NoMDAC2() As String
            Get
                Return ResourceManager.GetString("Mainmodule_NoMDAC2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Mainmodule_NoUpdate() As String
            Get
                Return ResourceManager.GetString("Mainmodule_NoUpdate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Mainmodule_UpdateComplete() As String
            Get
                Return ResourceManager.GetString("Mainmodule_UpdateComplete", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Mainmodule_UpdateFile() As String
            Get
                Return ResourceManager.GetString("Mainmodule_UpdateFile", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WSCentral_AlertTemperature() As String
            Get
                ' Like every getter here, this one reads resourceCulture directly instead of going
                ' through Culture. Both refer to the same shared field, so the result is
                ' identical.
                Return ResourceManager.GetString("WSCentral_AlertTemperature", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WSCentral_AnalyseBegining() As String
            Get
                Return ResourceManager.GetString("WSCentral_AnalyseBegining", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WSCentral_AnalyseLast() As String
            Get
                Return ResourceManager.GetString("WSCentral_AnalyseLast", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WSCentral_AnalyseLast2() As String
            Get
                ' AnalyseLast, AnalyseLast2 and AnalyseLast3 are three independent keys. Any
                ' ordering or joining of their texts happens in the calling code.
                Return ResourceManager.GetString("WSCentral_AnalyseLast2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WSCentral_AnalyseLast3() As String
            Get
                Return ResourceManager.GetString("WSCentral_AnalyseLast3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WSCentral_DateModified() As String
            Get
                Return ResourceManager.GetString("WSCentral_DateModified", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WSCentral_DateSuspend() As String
            Get
                Return ResourceManager.GetString("WSCentral_DateSuspend", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WSCentral_InvalidDate() As String
            Get
                Return ResourceManager.GetString("WSCentral_InvalidDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WSCentral_Registered() As String
            Get
                Return ResourceManager.GetString("WSCentral_Registered", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WSCentral_Restarted() As String
            Get
                Return ResourceManager.GetString("WSCentral_Restarted", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WSCentral_Running() As String
            Get
                ' Like every other key here, this lookup can throw
                ' MissingManifestResourceException when no resource set exists anywhere in the
                ' fallback chain. That case is distinct from a missing key, which returns Nothing.
                Return ResourceManager.GetString("WSCentral_Running", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
