/*
 * Drives the lexicon kit end to end. It defines a private lexicon, fills it, and walks it back
 * through the lexicon, word and pronunciation handles. It then exports it, hooks HasEvent before
 * importing the file into a second lexicon, and prints the error of a call that fails.
 */
using System;
using System.IO;
using System.Threading;
using Lorlavex.LexiconKit;
using Lorlavex.ProfileKit;
using Lorlavex.Shared;

namespace LexiconExample
{
    /// <summary>
    /// Defines a lexicon, reads it back, exports it and imports the file into a second lexicon
    /// with a callback registered, then shows the error of a refused call.
    /// </summary>
    class Program
    {
        const LorlavexSpeechResource Private = LorlavexSpeechResource.lorlavexSpeechResource_PrivateLexicon;

        static void Main()
        {
            NLorlavexLM lm = new NLorlavexLM(null);
            int id = lm.DefineResource(Private, "Example", "ExampleVoice");
            lm.AddPronunciation(Private, "Example", "read", "r iy d", (LorlavexPartOfSpeech)1, 0);
            lm.AddPronunciation(Private, "Example", "read", "r eh d", (LorlavexPartOfSpeech)2, 0);
            lm.AddResource(Private, id, "lead", "l iy d", (LorlavexPartOfSpeech)1, 1);

            NLorlavexLexicon lexicon = lm.GetLorlavexLexicon(id);
            Console.WriteLine("Lexicon {0}: {1}, engine {2}, language '{3}', {4}", id, lexicon.Name, lexicon.Engine, lexicon.Language, lexicon.SpeechResource);
            // Word IDs are 1-based and the bound is inclusive; this count passes word ID 0, so it
            // is the lexicon's word total, for example 2 when it holds "read" and "lead".
            for (int w = 1; w <= lexicon.GetResourceCount(Private); w++)
            {
                NLorlavexLexiconWord word = lexicon.GetLorlavexLexiconWord(w);
                Console.WriteLine("  word {0}: {1}", w, word.Spelling);
                // This count carries the word ID, so it covers only this word's pronunciations.
                for (int p = 1; p <= word.GetResourceCount(Private); p++)
                {
                    NLorlavexLexiconWordPronunciation pronunciation = word.GetLorlavexLexiconWordPronunciation(p);
                    Console.WriteLine("    {0}: {1} (part of speech {2}, type {3})", p, pronunciation.Phonemes, (int)pronunciation.PartOfSpeech, pronunciation.PronunciationType);
                }
            }

            string file = Path.Combine(Path.GetTempPath(), "LexiconExample.txt");
            lm.ExportResource(id, file, 0);
            Console.WriteLine("Exported to {0}", file);

            ManualResetEvent received = new ManualResetEvent(false);
            // The handler is attached before RegisterCallback and ImportResource, so an event
            // raised during the import reaches it.
            lm.HasEvent += delegate(object source, HasEventArgs e)
            {
                // Index 1 names the first recorded event; the export above ran before any callback
                // was registered.
                NLorlavexLMEvent lmEvent = lm.GetLorlavexLMEvent(1);
                Console.WriteLine("HasEvent ({0}, {1}): event {2}, {3}, flags {4}, {5}%, {6} of {7} into {8}",
                    e.Parm1, e.Parm2, lmEvent.ID, lmEvent.LorlavexCallback, lmEvent.Flags, lmEvent.Progress, lmEvent.Function, lmEvent.File, lmEvent.Text);
                NLorlavexPMEvent pmEvent = new NLorlavexPMEvent(lm, 1);
                Console.WriteLine("As a profile manager event: event {0}, {1}, {2}%, {3} of {4} into {5}",
                    pmEvent.ID, pmEvent.LorlavexCallback, pmEvent.Progress, pmEvent.Function, pmEvent.File, pmEvent.Text);
                received.Set();
            };
            lm.RegisterCallback(LorlavexCallback.callback_All);
            // These two values come back as Parm1 and Parm2 of the HasEventArgs, so they are set
            // before the import.
            lm.SetCallbackParms("example", 1);
            lm.ImportResource(Private, file, "Imported", 0);
            // The wait is bounded, and its result is ignored, so the program goes on even if no
            // event arrives.
            received.WaitOne(5000);

            lm.OpenResource(Private, "Missing", "");
            // GetLastError reports the most recent call, so this line must directly follow the
            // refused OpenResource.
            Console.WriteLine("Opening a missing lexicon: error {0}, {1}", lm.GetLastError(), lm.GetLastErrorMessage());
        }
    }
}
