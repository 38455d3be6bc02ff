' Declares the state of a queue-editing form. For each kind of record (queues, speech settings,
' phrase catalog, music lists and items, speech, input, action-list, menu and selection items, and
' teams) it holds a SqlDataAdapter paired with a DataTable. Every kind except teams also has a
' BindingSource. Over those tables it keeps Bound* objects grouped by queue feature: greeting,
' notice, initial and holding menus, callback number, identification, selection and two user
' inputs. The remaining fields hold tooltips, help, the connection string, a supervisor Guid, a
' phrase-name autocomplete source and the controls placed by the designer.
Option Strict On
Option Explicit On

Imports BELNETIA.TeamQClient
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A single pipe character used as a delimiter. Because it is a Char constant, it can be passed
    ''' straight to String.Split or IndexOf without conversion.
    ''' </summary>
    Private Const LINK_PART_DELIM As Char = "|"c

    ''' <summary>
    ''' Column indexes in .NET are zero-based, so 14 refers to the fifteenth column. If speech
    ''' settings columns are added, removed or reordered, this value no longer points at the same
    ''' column and must be changed to match.
    ''' </summary>
    Private Const LAST_SPEECH_SETTING_COLUMN_INDEX As Integer = 14

    ''' <summary>
    ''' The six default prompt names below are Const. The compiler substitutes their text at each
    ''' use, so renaming a default here changes every place it is used.
    ''' </summary>
    Private Const DEFAULT_IDENTIFICATION_PROMPT As String = "IdentificationPrompt"
    Private Const DEFAULT_CALLBACKNUMBER_PROMPT As String = "CallbackNumber#"
    Private Const DEFAULT_OFFERANI_PREFACE As String = "CallingPartyIs"
    Private Const DEFAULT_OFFERANI_PROMPT As String = "UseCallingParty"
    Private Const DEFAULT_INITIALMENU_PROMPT As String = "InitialMenu1WX"
    Private Const DEFAULT_TIMEOUTMENU_PROMPT As String = "TimeoutMenu1WX"

    ' DataBinding Data Members
    Private m_QueuesFormDataSet As DataSet
    ''' <summary>
    ''' WithEvents lets handlers in this class attach to this object's events through Handles
    ''' clauses. The music-list, speech, input, action-list, menu and selection binding sources
    ''' further down lack WithEvents, so a Handles clause naming them will not compile.
    ''' </summary>
    Private WithEvents m_QueuesBindingSource As BindingSource
    Private WithEvents m_QueuesDataAdapter As SqlClient.SqlDataAdapter
    Private WithEvents m_QueuesDataTable As DataTable

    Private WithEvents m_SpeechSettingsBindingSource As BindingSource
    ''' <summary>
    ''' Each adapter is paired with the DataTable declared on the next line, and the BindingSource
    ''' above it completes the set for that record kind. Keep the three in step when adding a new
    ''' record kind.
    ''' </summary>
    Private WithEvents m_SpeechSettingsDataAdapter As SqlClient.SqlDataAdapter
    Private WithEvents m_SpeechSettingsDataTable As DataTable

    Private WithEvents m_PhraseCatalogBindingSource As BindingSource
    Private WithEvents m_PhraseCatalogDataAdapter As SqlClient.SqlDataAdapter
    Private WithEvents m_PhraseCatalogDataTable As DataTable

    Private m_MusicListsBindingSource As BindingSource
    Private WithEvents m_MusicListsDataAdapter As SqlClient.SqlDataAdapter
    Private WithEvents m_MusicListsDataTable As DataTable

    Private m_MusicListItemsBindingSource As BindingSource
    Private WithEvents m_MusicListItemsDataAdapter As SqlClient.SqlDataAdapter
    Private WithEvents m_MusicListItemsDataTable As DataTable

    Private m_SpeechItemsBindingSource As BindingSource
    Private WithEvents m_SpeechItemsDataAdapter As SqlClient.SqlDataAdapter
    Private WithEvents m_SpeechItemsDataTable As DataTable

    Private m_InputItemsBindingSource As BindingSource
    Private WithEvents m_InputItemsDataAdapter As SqlClient.SqlDataAdapter
    Private WithEvents m_InputItemsDataTable As DataTable

    Private m_ActionListsBindingSource As BindingSource
    Private WithEvents m_ActionListsDataAdapter As SqlClient.SqlDataAdapter
    Private WithEvents m_ActionListsDataTable As DataTable

    Private m_ActionListItemsBindingSource As BindingSource
    Private WithEvents m_ActionListItemsDataAdapter As SqlClient.SqlDataAdapter
    Private WithEvents m_ActionListItemsDataTable As DataTable

    Private m_MenuItemsBindingSource As BindingSource
    Private WithEvents m_MenuItemsDataAdapter As SqlClient.SqlDataAdapter
    Private WithEvents m_MenuItemsDataTable As DataTable

    Private m_SelectionItemsBindingSource As BindingSource
    Private WithEvents m_SelectionItemsDataAdapter As SqlClient.SqlDataAdapter
    Private WithEvents m_SelectionItemsDataTable As DataTable

    Private m_MenuSelectionItemsBindingSource As BindingSource
    Private WithEvents m_MenuSelectionItemsDataAdapter As SqlClient.SqlDataAdapter
    Private WithEvents m_MenuSelectionItemsDataTable As DataTable

    ''' <summary>
    ''' Teams has an adapter and table but no BindingSource, and neither field is WithEvents, so no
    ''' Handles clause can target them.
    ''' </summary>
    Private m_TeamsDataAdapter As SqlClient.SqlDataAdapter
    Private m_TeamsDataTable As DataTable

    ''' <summary>
    ''' The queue's own action list and its item collection. The per-feature groups below each hold
    ''' an action item of this queue list (the fields named ...QueueActionItem), which links that
    ''' feature into it.
    ''' </summary>
    Private _queueActionList As BoundActionList
    Private _queueActionListItems As BoundActionListItems

    ''' <summary>
    ''' The no-agents, max-wait and max-calls groups share one shape: a list, its item collection
    ''' and one single item, with no speech or input objects of their own.
    ''' </summary>
    Private _noAgentsActionList As BoundActionList
    Private _noAgentsActionListItems As BoundActionListItems
    Private _noAgentsActionListItem As BoundActionListItem

    Private _maxWaitActionList As BoundActionList
    Private _maxWaitActionListItems As BoundActionListItems
    Private _maxWaitActionListItem As BoundActionListItem

    Private _maxCallsActionList As BoundActionList
    Private _maxCallsActionListItems As BoundActionListItems
    Private _maxCallsActionListItem As BoundActionListItem

    ''' <summary>
    ''' Greeting and notice each pair one queue action item with one speech item and have no
    ''' separate action list.
    ''' </summary>
    Private _greetingPhraseQueueActionItem As BoundActionListItem

    Private _greetingPhraseSpeechItem As BoundSpeechItem

    Private _noticePhraseQueueActionItem As BoundActionListItem

    Private _noticePhraseSpeechItem As BoundSpeechItem

    ''' <summary>
    ''' The initial-menu group holds a nested action list with separate action items for speaking
    ''' position, speaking wait time and taking input. It also holds the input item with its prompt,
    ''' its menu items, and a timeout action list with its own items and item.
    ''' </summary>
    Private _initialMenuQueueActionItem As BoundActionListItem
    Private _initialMenuActionList As BoundActionList
    Private _initialMenuActionListItems As BoundActionListItems
    Private _initialMenuSpeakPositionActionItem As BoundActionListItem
    Private _initialMenuSpeakWaitTimeActionItem As BoundActionListItem
    Private _initialMenuInputActionItem As BoundActionListItem
    Private _initialMenuInputItem As BoundInputItem
    Private _initialMenuPromptSpeechItem As BoundSpeechItem
    Private _initialMenuMenuItems As BoundMenuItems
    Private _initialMenuInputItemTimeoutActionList As BoundActionList
    Private _initialMenuInputItemTimeoutActionListItems As BoundActionListItems
    Private _initialMenuInputItemTimeoutActionItem As BoundActionListItem

    ''' <summary>
    ''' The holding menu repeats the initial menu's fields one for one. A change to how one menu is
    ''' built usually needs the same change in the other.
    ''' </summary>
    Private _holdingMenuQueueActionItem As BoundActionListItem
    Private _holdingMenuActionList As BoundActionList
    Private _holdingMenuActionListItems As BoundActionListItems
    Private _holdingMenuSpeakPositionActionItem As BoundActionListItem
    Private _holdingMenuSpeakWaitTimeActionItem As BoundActionListItem
    Private _holdingMenuInputActionItem As BoundActionListItem
    Private _holdingMenuInputItem As BoundInputItem
    Private _holdingMenuPromptSpeechItem As BoundSpeechItem
    Private _holdingMenuMenuItems As BoundMenuItems
    Private _holdingMenuInputItemTimeoutActionList As BoundActionList
    Private _holdingMenuInputItemTimeoutActionListItems As BoundActionListItems
    Private _holdingMenuInputItemTimeoutActionItem As BoundActionListItem

    ''' <summary>
    ''' The callback-number group has no BoundActionListItems field, unlike the menu groups. Besides
    ''' the main input and prompt, it holds a second input item with preface and prompt speech items
    ''' for offering the calling party.
    ''' </summary>
    Private _callbackNumberQueueActionItem As BoundActionListItem
    Private _callbackNumberActionList As BoundActionList
    Private _callbackNumberActionItem As BoundActionListItem
    Private _callbackNumberInputItem As BoundInputItem
    Private _callbackNumberPromptSpeechItem As BoundSpeechItem
    Private _callbackNumberOfferAniInputItem As BoundInputItem
    Private _callbackNumberOfferAniPrefaceSpeechItem As BoundSpeechItem
    Private _callbackNumberOfferAniPromptSpeechItem As BoundSpeechItem

    ''' <summary>
    ''' Identification has a list, its items and one input action item, driving a single input with
    ''' one prompt and no menu items.
    ''' </summary>
    Private _identificationQueueActionItem As BoundActionListItem
    Private _identificationActionList As BoundActionList
    Private _identificationActionListItems As BoundActionListItems
    Private _identificationInputActionItem As BoundActionListItem
    Private _identificationInputItem As BoundInputItem
    Private _identificationPromptSpeechItem As BoundSpeechItem

    Private _selectionQueueActionItem As BoundActionListItem
    Private _selectionActionList As BoundActionList
    Private _selectionActionListItems As BoundActionListItems
    Private _selectionInputActionItem As BoundActionListItem
    Private _selectionInputItem As BoundInputItem
    Private _selectionPromptSpeechItem As BoundSpeechItem
    ''' <summary>
    ''' Selection stores BoundMenuSelectionItems, not the BoundMenuItems used by the two menus, so
    ''' the two kinds of menu data are not interchangeable between these fields.
    ''' </summary>
    Private _selectionMenuItems As BoundMenuSelectionItems

    ''' <summary>
    ''' User0 and user1 share the identification shape. Only user1 adds a BoundMenuSelectionItems
    ''' field.
    ''' </summary>
    Private _user0QueueActionItem As BoundActionListItem
    Private _user0ActionList As BoundActionList
    Private _user0ActionListItems As BoundActionListItems
    Private _user0InputActionItem As BoundActionListItem
    Private _user0InputItem As BoundInputItem
    Private _user0PromptSpeechItem As BoundSpeechItem

    Private _user1QueueActionItem As BoundActionListItem
    Private _user1ActionList As BoundActionList
    Private _user1ActionListItems As BoundActionListItems
    Private _user1InputActionItem As BoundActionListItem
    Private _user1InputItem As BoundInputItem
    Private _user1PromptSpeechItem As BoundSpeechItem
    Private _user1MenuItems As BoundMenuSelectionItems

    ' Form Local Data Members
    Private m_FormToolTips As ToolTip
    Private m_FormHelpProvider As HelpProvider
    ''' <summary>
    ''' Held as a plain string here; the adapters above are SqlClient types, so a value stored in it
    ''' would be in SQL Server connection-string format.
    ''' </summary>
    Private m_ConnectionString As String
    ''' <summary>
    ''' A Guid field that is never assigned holds Guid.Empty, so code that reads it before it is set
    ''' sees an all-zero value rather than Nothing.
    ''' </summary>
    Private m_SupervisorGUID As Guid
    ''' <summary>
    ''' An AutoCompleteStringCollection can be shared by several text boxes as their custom
    ''' autocomplete source, so one collection of phrase names can serve every prompt field.
    ''' </summary>
    Private m_phraseNamesAutoCompleteSource As AutoCompleteStringCollection

    ''' <summary>
    ''' Designer controls are Friend WithEvents so the generated layout code and the form's Handles
    ''' clauses can both reach them.
    ''' </summary>
    Friend WithEvents TableLayoutPanelStandardInput As TableLayoutPanel
    Friend WithEvents GroupBoxInputCallbackNumber As GroupBox
    Friend WithEvents TableLayoutPanelCallbackOptions As TableLayoutPanel
    Friend WithEvents ButtonSelectCallbackNumberPrompt As Button
    Friend WithEvents NumericUpDownCallbackNumberDigitCount As NumericUpDown
    Friend WithEvents LabelCallbackNumberLink As Label
    Friend WithEvents TextBoxCallbackNumberLink As TextBox
    Friend WithEvents LabelCallbackNumberDigitsMethod As Label
    Friend WithEvents ComboBoxCallbackNumberDigitsMethod As ComboBox
    Friend WithEvents LabelCallbackNumberDigitCount As Label
    Friend WithEvents TextBoxCallbackNumberPrompt As TextBox
    Friend WithEvents LabelCallbackNumberPrompt As Label
    Friend WithEvents ComboBoxCallbackNumberEnabled As ComboBox
    Friend WithEvents LabelCallbackNumberEnabled As Label
    Friend WithEvents LabelCallbackNumberConfirm As Label
    Friend WithEvents CheckBoxCallbackNumberConfirm As CheckBox
    Friend WithEvents GroupBoxInputSelection As GroupBox
    Friend WithEvents TableLayoutPanelSelectionOptions As TableLayoutPanel
    Friend WithEvents ButtonSelectSelectionPrompt As Button
    Friend WithEvents LabelSelectionConfirm As Label
    Friend WithEvents LabelSelectionEnabled As Label
    Friend WithEvents CheckBoxSelectionConfirm As CheckBox
    Friend WithEvents CheckBoxSelectionEnabled As CheckBox
    Friend WithEvents LabelSelectionPrompt As Label
    Friend WithEvents TextBoxSelectionPrompt As TextBox
    Friend WithEvents GroupBoxInputSelectionChoices As GroupBox
    Friend WithEvents PanelInputSelectionChoices As Panel
    Friend WithEvents DataGridViewInputSelectionChoices As DataGridView
    ''' <summary>
    ''' The sizing labels, text box and table layout panels here have no data role in the shown
    ''' fields; their names tie them to column and option sizing of the layouts they sit in.
    ''' </summary>
    Friend WithEvents LabelInputSelectionOptionsCol1Sizing As Label
    Friend WithEvents LabelInputCallbackNumberOptionsSizing As Label
    Friend WithEvents TableLayoutPanelCallbackLink As TableLayoutPanel
    Friend WithEvents ButtonBuildCallbackNumberLink As Button
    Friend WithEvents TableLayoutPanelInputSelectionOptionsSizing As TableLayoutPanel
    Friend WithEvents TextBoxInputSelectionOptionsSizing As TextBox
    Friend WithEvents LabelInputSelectionOptionsCol3Sizing As Label
    Friend WithEvents TableLayoutPanelCallbackNumberValidation As TableLayoutPanel
    Friend WithEvents TableLayoutPanelIdentificationLink As TableLayoutPanel
    Friend WithEvents ButtonBuildIdentificationLink As Button
    Friend WithEvents TableLayoutPanelIdentificationValidation As TableLayoutPanel
    Friend WithEvents GroupBoxOfferCallingParty As GroupBox
    Friend WithEvents TableLayoutPanelOfferCallingParty As TableLayoutPanel
    Friend WithEvents TableLayoutPanelOfferCallingPartyEnabled As TableLayoutPanel
    Friend WithEvents LabelOfferCallingPartyEnabled As Label
    Friend WithEvents CheckBoxOfferCallingPartyEnabled As CheckBox
    ''' <summary>
    ''' These phrase controls follow the form's naming pattern of Label, TextBox and Select button
    ''' for each phrase setting.
    ''' </summary>
    Friend WithEvents ButtonPhraseInvalidChoice As Button
    Friend WithEvents LabelPhraseNoAgents As Label
    Friend WithEvents TextBoxPhraseNoAgents As TextBox
    Friend WithEvents ButtonSelectPhraseNoAgents As Button
End Class
