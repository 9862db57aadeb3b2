// STAND-IN: the Lorlavex engine's lexicon manager is a COM server, and neither it nor COM can be
// had here. This is a plain in-memory replacement for its interop class, holding only what
// Lorlavex.LexiconKit calls. Lexicons, words, pronunciations and events live in memory; export
// and import use a text file, one pronunciation a line. IDs count from 1, and 0 in an index slot
// means all. What the engine would refuse throws COMException, as a failed COM call does.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Runtime.InteropServices;
using System.Text.RegularExpressions;

namespace NLexiconKitLib
{
public delegate void _INLorlavexLMEvents_ClientHasEventEventHandler();

/// <summary>
/// In-memory stand-in for the engine's lexicon manager.
/// </summary>
public class NLorlavexLM
{
    public event _INLorlavexLMEvents_ClientHasEventEventHandler ClientHasEvent;

    private class Pronunciation
    {
        public string Phonemes;
        public LorlavexPartOfSpeech PartOfSpeech;
        public int Type;
    }

    private class Word
    {
        public string Spelling;
        public List<Pronunciation> Pronunciations = new List<Pronunciation>();
    }

    private class Lexicon
    {
        public int ID;
        public LorlavexSpeechResource Type;
        public string Name;
        public string Engine;
        public string Language;
        public int Users;
        public List<Word> Words = new List<Word>();
    }

    private class LexiconEvent
    {
        public LorlavexCallback Callback;
        public int Flags;
        public string File;
        public string Function;
        public string Text;
    }

    // GetPronounceable's numbers, as LorlavexWordPronounceable has them.
    private const int Text = 0, IntNumeric = 7, FloatNumeric = 8, URL = 13, EMail = 14;

    private List<Lexicon> mLexicons = new List<Lexicon>();
    private int mnNextLexiconID = 1;
    private List<LexiconEvent> mEvents = new List<LexiconEvent>();
    private List<LorlavexCallback> mCallbacks = new List<LorlavexCallback>();
    private Dictionary<LorlavexNumberProperty, int> mNumberProperties = new Dictionary<LorlavexNumberProperty, int>();
    private Dictionary<LorlavexStringProperty, string> mStringProperties = new Dictionary<LorlavexStringProperty, string>();

    private static COMException Refused(string sWhat)
    {
        return new COMException(sWhat, unchecked((int)0x80070057));    //E_INVALIDARG
    }

    private Lexicon FindLexicon(int nResourceID)
    {
        Lexicon lexicon = mLexicons.Find(l => l.ID == nResourceID);
        if (lexicon == null)
            throw Refused("Unknown lexicon " + nResourceID + ".");
        return lexicon;
    }

    private Lexicon FindLexicon(LorlavexSpeechResource eType, string sName)
    {
        Lexicon lexicon = mLexicons.Find(l => l.Type == eType && l.Name == sName);
        if (lexicon == null)
            throw Refused("Unknown lexicon '" + sName + "'.");
        return lexicon;
    }

    private static Word FindWord(Lexicon lexicon, string sWord)
    {
        Word word = lexicon.Words.Find(w => w.Spelling == sWord);
        if (word == null)
            throw Refused("Unknown word '" + sWord + "'.");
        return word;
    }

    /// <summary>
    /// The item at a 1-based ID, or at a 0-based index when nBase is 0.
    /// </summary>
    private static T At<T>(List<T> items, int nIndex, int nBase)
    {
        if (nIndex < nBase || nIndex - nBase >= items.Count)
            throw Refused("Unknown index " + nIndex + ".");
        return items[nIndex - nBase];
    }

    /// <summary>
    /// A pronunciation by lexicon, word and pronunciation IDs.
    /// </summary>
    private Pronunciation FindPronunciation(int nLexiconID, int nWordID, int nPronunciationID)
    {
        return At(At(FindLexicon(nLexiconID).Words, nWordID, 1).Pronunciations, nPronunciationID, 1);
    }

    private static void Add(Lexicon lexicon, string sWord, string sPronunciation, LorlavexPartOfSpeech ePartOfSpeech, int nType)
    {
        Word word = lexicon.Words.Find(w => w.Spelling == sWord);
        if (word == null)
        {
            word = new Word { Spelling = sWord };
            lexicon.Words.Add(word);
        }
        word.Pronunciations.Add(new Pronunciation { Phonemes = sPronunciation, PartOfSpeech = ePartOfSpeech, Type = nType });
    }

    private static void Remove(Lexicon lexicon, string sWord, Predicate<Pronunciation> match)
    {
        Word word = FindWord(lexicon, sWord);
        if (word.Pronunciations.RemoveAll(match) == 0)
            throw Refused("Unknown pronunciation of '" + sWord + "'.");
        if (word.Pronunciations.Count == 0)
            lexicon.Words.Remove(word);
    }

    private void RecordEvent(string sFunction, string sFileName, int nOptions, Lexicon lexicon)
    {
        if (mCallbacks.Count == 0)
            return;
        mEvents.Add(new LexiconEvent { Callback = mCallbacks[0], Flags = nOptions, File = sFileName, Function = sFunction, Text = lexicon.Name });
        ClientHasEvent?.Invoke();
    }

    public int DefineResource(LorlavexSpeechResource eLorlavexSpeechResource, string sDescriptor1, string sDescriptor2)
    {
        if (mLexicons.Exists(l => l.Type == eLorlavexSpeechResource && l.Name == sDescriptor1))
            throw Refused("Lexicon '" + sDescriptor1 + "' is defined already.");
        Lexicon lexicon = new Lexicon { ID = mnNextLexiconID++, Type = eLorlavexSpeechResource, Name = sDescriptor1, Engine = sDescriptor2, Language = CultureInfo.CurrentCulture.Name };
        mLexicons.Add(lexicon);
        return lexicon.ID;
    }

    public int OpenResource(LorlavexSpeechResource eLorlavexSpeechResource, string sName, string sEngine)
    {
        Lexicon lexicon = FindLexicon(eLorlavexSpeechResource, sName);
        if (!string.IsNullOrEmpty(sEngine) && lexicon.Engine != sEngine)
            throw Refused("Lexicon '" + sName + "' has no engine '" + sEngine + "'.");
        return lexicon.ID;
    }

    public int RetainResource(LorlavexSpeechResource eLorlavexSpeechResource, int nResourceID)
    {
        return ++FindLexicon(nResourceID).Users;
    }

    public void DeleteResource(LorlavexSpeechResource eLorlavexSpeechResource, string sName)
    {
        mLexicons.Remove(FindLexicon(eLorlavexSpeechResource, sName));
    }

    public void AddPronunciation(LorlavexSpeechResource eLorlavexSpeechResource, string sName, string sWord, string sPronunciation, LorlavexPartOfSpeech eLorlavexPartOfSpeech, int nPronunciationType)
    {
        Add(FindLexicon(eLorlavexSpeechResource, sName), sWord, sPronunciation, eLorlavexPartOfSpeech, nPronunciationType);
    }

    public void AddResource(LorlavexSpeechResource eLorlavexSpeechResource, int nResourceID, string sWord, string sPronunciation, LorlavexPartOfSpeech eLorlavexPartOfSpeech, int nPronunciationType)
    {
        Add(FindLexicon(nResourceID), sWord, sPronunciation, eLorlavexPartOfSpeech, nPronunciationType);
    }

    public void DeletePronunciation(LorlavexSpeechResource eLorlavexSpeechResource, string sName, string sWord, string sPronunciation, LorlavexPartOfSpeech eLorlavexPartOfSpeech)
    {
        Remove(FindLexicon(eLorlavexSpeechResource, sName), sWord, p => p.Phonemes == sPronunciation && p.PartOfSpeech == eLorlavexPartOfSpeech);
    }

    public void RemoveResource(LorlavexSpeechResource eLorlavexSpeechResource, int nResourceID, string sDescriptor1, string sDescriptor2, int nOptions)
    {
        Remove(FindLexicon(nResourceID), sDescriptor1, p => p.Phonemes == sDescriptor2);
    }

    public string GetPronunciation(LorlavexSpeechResource eLorlavexSpeechResource, string sName, string sWord, int nIndex)
    {
        return At(FindWord(FindLexicon(eLorlavexSpeechResource, sName), sWord).Pronunciations, nIndex, 0).Phonemes;
    }

    public LorlavexPartOfSpeech GetPartOfSpeech(LorlavexSpeechResource eLorlavexSpeechResource, string sName, string sWord, int nIndex)
    {
        return At(FindWord(FindLexicon(eLorlavexSpeechResource, sName), sWord).Pronunciations, nIndex, 0).PartOfSpeech;
    }

    public string GeneratePhonemes(string sWord, string sEngine, LorlavexPartOfSpeech eLorlavexPartOfSpeech)
    {
        foreach (Lexicon lexicon in mLexicons)
        {
            Word word = lexicon.Words.Find(w => w.Spelling == sWord);
            if (word != null)
                return word.Pronunciations[0].Phonemes;
        }
        throw Refused("Unknown word '" + sWord + "'.");
    }

    public int GetPronounceable(string sWord)
    {
        if (Regex.IsMatch(sWord, @"^[^@\s]+@[^@\s]+\.[^@\s]+$"))
            return EMail;
        if (Regex.IsMatch(sWord, @"^(https?://|www\.)\S+$", RegexOptions.IgnoreCase))
            return URL;
        if (Regex.IsMatch(sWord, @"^[+-]?\d+$"))
            return IntNumeric;
        if (Regex.IsMatch(sWord, @"^[+-]?\d*\.\d+$"))
            return FloatNumeric;
        return Text;
    }

    public int GetResourceCount(LorlavexSpeechResource eLorlavexSpeechResource, int nIndex1, int nIndex2)
    {
        if (nIndex1 == 0)
            return mLexicons.FindAll(l => l.Type == eLorlavexSpeechResource).Count;
        Lexicon lexicon = FindLexicon(nIndex1);
        if (nIndex2 == 0)
            return lexicon.Words.Count;
        return At(lexicon.Words, nIndex2, 1).Pronunciations.Count;
    }

    public int GetResourceNumberProperty(LorlavexResourceNumberProperty eLorlavexResourceNumberProperty, int nIndex1, int nIndex2, int nIndex3)
    {
        switch (eLorlavexResourceNumberProperty)
        {
            case LorlavexResourceNumberProperty.kLorlavexResourceLexiconSpeechResource:
                return (int)FindLexicon(nIndex1).Type;
            case LorlavexResourceNumberProperty.LorlavexPronunciationPartOfSpeech:
                return (int)FindPronunciation(nIndex1, nIndex2, nIndex3).PartOfSpeech;
            case LorlavexResourceNumberProperty.LorlavexPronunciationType:
                return FindPronunciation(nIndex1, nIndex2, nIndex3).Type;
            case LorlavexResourceNumberProperty.LorlavexCallback:
                return (int)At(mEvents, nIndex1, 1).Callback;
            case LorlavexResourceNumberProperty.LorlavexCallbackFlags:
                return At(mEvents, nIndex1, 1).Flags;
            case LorlavexResourceNumberProperty.LorlavexCallbackSerialNumber:
                At(mEvents, nIndex1, 1);
                return nIndex1;
            case LorlavexResourceNumberProperty.LorlavexCallbackWorkCompletedPercent:
                At(mEvents, nIndex1, 1);
                return 100;
        }
        throw Refused("No number property " + eLorlavexResourceNumberProperty + ".");
    }

    public string GetResourceStringProperty(LorlavexResourceStringProperty eLorlavexResourceStringProperty, int nIndex1, int nIndex2, int nIndex3)
    {
        switch (eLorlavexResourceStringProperty)
        {
            case LorlavexResourceStringProperty.kLorlavexResourceLexiconName:
                return FindLexicon(nIndex1).Name;
            case LorlavexResourceStringProperty.kLorlavexResourceLexiconEngine:
                return FindLexicon(nIndex1).Engine;
            case LorlavexResourceStringProperty.kLorlavexResourceLexiconLanguage:
                return FindLexicon(nIndex1).Language;
            case LorlavexResourceStringProperty.kLorlavexResourceWordSpelling:
                return At(FindLexicon(nIndex1).Words, nIndex2, 1).Spelling;
            case LorlavexResourceStringProperty.LorlavexPronunciationPhonemes:
                return FindPronunciation(nIndex1, nIndex2, nIndex3).Phonemes;
            case LorlavexResourceStringProperty.LorlavexCallbackFile:
                return At(mEvents, nIndex1, 1).File;
            case LorlavexResourceStringProperty.LorlavexCallbackFunction:
                return At(mEvents, nIndex1, 1).Function;
            case LorlavexResourceStringProperty.LorlavexCallbackText:
                return At(mEvents, nIndex1, 1).Text;
        }
        throw Refused("No string property " + eLorlavexResourceStringProperty + ".");
    }

    /// <summary>
    /// Writes the lexicon's pronunciations, one a line: word, phonemes, part of speech and type,
    /// separated by tabs.
    /// </summary>
    public void ExportResource(int nResourceID, string sFileName, int nOptions)
    {
        Lexicon lexicon = FindLexicon(nResourceID);
        List<string> lines = new List<string>();
        foreach (Word word in lexicon.Words)
            foreach (Pronunciation pronunciation in word.Pronunciations)
                lines.Add(word.Spelling + "\t" + pronunciation.Phonemes + "\t" + (int)pronunciation.PartOfSpeech + "\t" + pronunciation.Type);
        try
        {
            File.WriteAllLines(sFileName, lines);
        }
        catch (Exception e) when (e is IOException || e is UnauthorizedAccessException)
        {
            throw Refused(e.Message);
        }
        RecordEvent("ExportResource", sFileName, nOptions, lexicon);
    }

    /// <summary>
    /// Reads a file that ExportResource wrote into the named lexicon, defined when absent: its
    /// words are replaced, or with nOptions 1 appended to.
    /// </summary>
    public void ImportResource(LorlavexSpeechResource eLorlavexSpeechResource, string sFileName, string sName, int nOptions)
    {
        string[] lines;
        try
        {
            lines = File.ReadAllLines(sFileName);
        }
        catch (Exception e) when (e is IOException || e is UnauthorizedAccessException)
        {
            throw Refused(e.Message);
        }
        List<KeyValuePair<string, Pronunciation>> entries = new List<KeyValuePair<string, Pronunciation>>();
        foreach (string line in lines)
        {
            string[] fields = line.Split('\t');
            int nPartOfSpeech, nType;
            if (fields.Length != 4 || !int.TryParse(fields[2], out nPartOfSpeech) || !int.TryParse(fields[3], out nType))
                throw Refused("Bad line in '" + sFileName + "': " + line);
            entries.Add(new KeyValuePair<string, Pronunciation>(fields[0], new Pronunciation { Phonemes = fields[1], PartOfSpeech = (LorlavexPartOfSpeech)nPartOfSpeech, Type = nType }));
        }
        Lexicon lexicon = mLexicons.Find(l => l.Type == eLorlavexSpeechResource && l.Name == sName);
        if (lexicon == null)
            lexicon = FindLexicon(DefineResource(eLorlavexSpeechResource, sName, ""));
        if (nOptions != 1)
            lexicon.Words.Clear();
        foreach (KeyValuePair<string, Pronunciation> entry in entries)
            Add(lexicon, entry.Key, entry.Value.Phonemes, entry.Value.PartOfSpeech, entry.Value.Type);
        RecordEvent("ImportResource", sFileName, nOptions, lexicon);
    }

    public void RegisterCallback(LorlavexCallback eLorlavexCallback)
    {
        mCallbacks.Add(eLorlavexCallback);
    }

    public void UnregisterCallback(LorlavexCallback eLorlavexCallback)
    {
        if (eLorlavexCallback == LorlavexCallback.callback_All)
            mCallbacks.Clear();
        else
            mCallbacks.Remove(eLorlavexCallback);
    }

    public void SetNumberProperty(LorlavexNumberProperty eLorlavexNumberProperty, int nVal)
    {
        mNumberProperties[eLorlavexNumberProperty] = nVal;
    }

    public void SetStringProperty(LorlavexStringProperty eLorlavexStringProperty, string sVal)
    {
        mStringProperties[eLorlavexStringProperty] = sVal;
    }

    /// <summary>
    /// The engine's own dialog is not rebuilt: SDKDialogProperties is accepted and shows nothing.
    /// </summary>
    public void ShowDialog(LorlavexDialog eLorlavexDialog, int hWndOwner, string sTitle, string sOptions)
    {
        if (eLorlavexDialog != LorlavexDialog.SDKDialogProperties)
            throw Refused("No dialog " + eLorlavexDialog + ".");
    }
}
}
