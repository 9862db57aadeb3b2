using Lorlavex.Shared;
namespace Lorlavex.LexiconKit
{
/// <summary>
/// Wraps one event of an NLorlavexLM by its event ID; it stores only the ID and owner, so every
/// property queries the model afresh on each read and returns its current value.
/// </summary>
public class NLorlavexLMEvent
{
public NLorlavexLMEvent(NLorlavexLM nLorlavexLM, int nEventID)
{
eventId = nEventID;
lorlavexLM = nLorlavexLM;
}

public LorlavexCallback LorlavexCallback
{
// For event properties the event ID fills the first index slot and the other two stay 0.
get{return (LorlavexCallback) lorlavexLM.GetResourceNumberProperty(LorlavexResourceNumberProperty.LorlavexCallback, eventId, 0, 0);}}


public string File
{
get{return lorlavexLM.GetResourceStringProperty(LorlavexResourceStringProperty.LorlavexCallbackFile, eventId, 0, 0);}}


public int Flags
{
get{return lorlavexLM.GetResourceNumberProperty(LorlavexResourceNumberProperty.LorlavexCallbackFlags, eventId, 0, 0);}}


public string Function
{
get{return lorlavexLM.GetResourceStringProperty(LorlavexResourceStringProperty.LorlavexCallbackFunction, eventId, 0, 0);}}


public int ID
{
// Returns the event's serial number from the model, not the eventId passed to the constructor.
get{return lorlavexLM.GetResourceNumberProperty(LorlavexResourceNumberProperty.LorlavexCallbackSerialNumber, eventId, 0, 0);}}


public int Progress
{
get{return lorlavexLM.GetResourceNumberProperty(LorlavexResourceNumberProperty.LorlavexCallbackWorkCompletedPercent, eventId, 0, 0);}}


public string Text
{
get{return lorlavexLM.GetResourceStringProperty(LorlavexResourceStringProperty.LorlavexCallbackText, eventId, 0, 0);}}

// Instance vars.
private int eventId;
private NLorlavexLM lorlavexLM;
}
}
