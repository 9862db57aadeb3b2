// STAND-IN: part of the in-memory stand-in for the engine's lexicon manager (see NLorlavexLM.cs).
// Lorlavex.LexiconKit casts its enums to these by number, so each value equals Lorlavex.Shared's.
namespace NLexiconKitLib
{
public enum LorlavexSpeechResource
{
}

public enum LorlavexPartOfSpeech
{
}

public enum LorlavexResourceNumberProperty
{
    kLorlavexResourceLexiconSpeechResource = 3,
    LorlavexPronunciationPartOfSpeech = 4,
    LorlavexPronunciationType = 5,
    LorlavexCallback = 6,
    LorlavexCallbackFlags = 7,
    LorlavexCallbackSerialNumber = 8,
    LorlavexCallbackWorkCompletedPercent = 9
}

public enum LorlavexResourceStringProperty
{
    kLorlavexResourceLexiconName = 1,
    kLorlavexResourceLexiconEngine = 2,
    kLorlavexResourceLexiconLanguage = 3,
    kLorlavexResourceWordSpelling = 4,
    LorlavexPronunciationPhonemes = 5,
    LorlavexCallbackFile = 6,
    LorlavexCallbackFunction = 7,
    LorlavexCallbackText = 8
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
}
