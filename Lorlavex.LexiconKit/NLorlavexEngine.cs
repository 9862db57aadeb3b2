namespace Lorlavex.LexiconKit
{
/// <summary>
/// One engine of an NLorlavexLM, by its engine ID, as GetLorlavexEngine hands it out.
/// </summary>
public class NLorlavexEngine
{
public NLorlavexEngine(NLorlavexLM nLorlavexLM, int nEngineID)
{
engineId = nEngineID;
lorlavexLM = nLorlavexLM;
}

// Instance vars.
private int engineId;
private NLorlavexLM lorlavexLM;
}
}
