/*
 * Gives access to one pronunciation of one word in one lexicon of an NLorlavexLM, keeping only the
 * three IDs and the owner, so each property fetches its current value from the model on every
 * read.
 */
using Lorlavex.Shared;
namespace Lorlavex.LexiconKit
{
public class NLorlavexLexiconWordPronunciation
{
/// <summary>
/// The three IDs are passed unchanged as the model query's three index arguments, in lexicon, word,
/// pronunciation order.
/// </summary>
public NLorlavexLexiconWordPronunciation(NLorlavexLM nLorlavexLM, int nLexiconID, int nWordID, int nPronunciationID)
{
lorlavexLM = nLorlavexLM;
lexiconId = nLexiconID;
wordId = nWordID;
pronunciationId = nPronunciationID;
}

public LorlavexPartOfSpeech PartOfSpeech
{
get{return (LorlavexPartOfSpeech) lorlavexLM.GetResourceNumberProperty(LorlavexResourceNumberProperty.LorlavexPronunciationPartOfSpeech, lexiconId, wordId, pronunciationId);}}


public string Phonemes
{
get{return lorlavexLM.GetResourceStringProperty(LorlavexResourceStringProperty.LorlavexPronunciationPhonemes, lexiconId, wordId, pronunciationId);}}


public int PronunciationType
{
get{return lorlavexLM.GetResourceNumberProperty(LorlavexResourceNumberProperty.LorlavexPronunciationType, lexiconId, wordId, pronunciationId);}}
// Instance vars.
private int pronunciationId;
private int lexiconId;
private int wordId;
private NLorlavexLM lorlavexLM;
}
}
