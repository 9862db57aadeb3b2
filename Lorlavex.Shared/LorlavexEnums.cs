namespace Lorlavex.Shared
{
/// <summary>
/// Speech resources. The kits cast these by number to the engine's enums, so the values stay
/// fixed.
/// </summary>
public enum LorlavexSpeechResource
{
    lorlavexSpeechResource_SharedLexicon = 1,
    lorlavexSpeechResource_PrivateLexicon = 2,
    lorlavexSpeechResource_AvailableProfile = 3,
    lorlavexSpeechResource_LexiconProfile = 4
}

public enum LorlavexPartOfSpeech
{
}

/// <summary>
/// How a word is pronounceable, as GetPronounceable returns it.
/// </summary>
public enum LorlavexWordPronounceable
{
    Text = 0,
    OrthoBoundary = 1,
    Orthography = 2,
    FloatDate = 3,
    IntDate = 4,
    IntCurrency = 5,
    FloatCurrency = 6,
    IntNumeric = 7,
    FloatNumeric = 8,
    Telephone = 9,
    IntTime = 10,
    FloatTime = 11,
    Character = 12,
    URL = 13,
    EMail = 14,
    Address = 15
}

/// <summary>
/// Number properties of resources and events. A second name of one event property is an alias
/// of the first.
/// </summary>
public enum LorlavexResourceNumberProperty
{
    lorlavexResourceNumberProperty_AvailableResource = 1,
    lorlavexResourceNumberProperty_ResourceType = 2,
    kLorlavexResourceLexiconSpeechResource = 3,
    LorlavexPronunciationPartOfSpeech = 4,
    LorlavexPronunciationType = 5,
    LorlavexCallback = 6,
    LorlavexCallbackFlags = 7,
    LorlavexCallbackSerialNumber = 8,
    LorlavexCallbackWorkCompletedPercent = 9,
    Interference = 10,
    TimeStamp = 11,
    TimeStampEnd = 12,
    ID = LorlavexCallbackSerialNumber,
    Progress = LorlavexCallbackWorkCompletedPercent
}

/// <summary>
/// String properties of resources and events. A second name of one event property is an alias
/// of the first.
/// </summary>
public enum LorlavexResourceStringProperty
{
    kLorlavexResourceLexiconName = 1,
    kLorlavexResourceLexiconEngine = 2,
    kLorlavexResourceLexiconLanguage = 3,
    kLorlavexResourceWordSpelling = 4,
    LorlavexPronunciationPhonemes = 5,
    LorlavexCallbackFile = 6,
    LorlavexCallbackFunction = 7,
    LorlavexCallbackText = 8,
    Command = 9,
    Phrase = 10,
    File = LorlavexCallbackFile,
    Function = LorlavexCallbackFunction,
    Text = LorlavexCallbackText
}

public enum LorlavexCallback
{
    callback_All = -1
}

public enum LorlavexNumberProperty
{
}

public enum LorlavexStringProperty
{
}

public enum LorlavexDialog
{
    SDKDialogProperties = 1
}

public enum LorlavexEngineInterference
{
}
}
