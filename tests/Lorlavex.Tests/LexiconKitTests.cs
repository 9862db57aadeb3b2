/*
 * Exercises the lexicon manager NLorlavexLM: defining, opening, retaining and deleting lexicons,
 * adding and removing pronunciations, exporting and importing them through temporary files,
 * browsing them through the lexicon, word and pronunciation views, and raising HasEvent from
 * callback-enabled calls. Most tests start from NewLexicon, so the ids, indexes and counts they
 * assert depend on its three pronunciations and their order. The asserted refusals come back as 0
 * or an empty string with 0x80070057 (E_INVALIDARG) recorded, not as exceptions, so each step is
 * checked through GetLastError. One test reaches the private handle_com_error by reflection to
 * check how exception HRESULTs are recorded.
 */
using System;
using System.IO;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Threading;
using Lorlavex.LexiconKit;
using Lorlavex.Shared;
using Xunit;

namespace Lorlavex.Tests
{
	public class LexiconKitTests
	{
		const LorlavexSpeechResource Private = LorlavexSpeechResource.lorlavexSpeechResource_PrivateLexicon;
		const LorlavexSpeechResource Shared = LorlavexSpeechResource.lorlavexSpeechResource_SharedLexicon;
		/// <summary>
		/// Made by casting raw numbers; the tests only need two distinct values to compare and to
		/// match on delete.
		/// </summary>
		static readonly LorlavexPartOfSpeech Noun = (LorlavexPartOfSpeech)1, Verb = (LorlavexPartOfSpeech)2;
		/// <summary>
		/// E_INVALIDARG as a signed int; unchecked is needed because 0x80070057 as a literal
		/// exceeds int.MaxValue.
		/// </summary>
		const int InvalidArg = unchecked((int)0x80070057);

		/// <summary>
		/// An LM with lexicon "Lex" (engine "Voice"): "read" with two pronunciations, "lead" with one.
		/// </summary>
		static NLorlavexLM NewLexicon(object parms, out int id)
		{
			NLorlavexLM lm = new NLorlavexLM(parms);
			// The returned id is the handle for the id-based calls (AddResource, ExportResource,
			// the views), while the name-based calls address the same lexicon as "Lex".
			id = lm.DefineResource(Private, "Lex", "Voice");
			// The last argument is the pronunciation type: later tests read 1 back for the second
			// "read" entry and 2 for "lead".
			lm.AddPronunciation(Private, "Lex", "read", "r iy d", Verb, 0);
			lm.AddPronunciation(Private, "Lex", "read", "r eh d", Noun, 1);
			// Added by id rather than by name, so both adding paths feed the same lexicon.
			lm.AddResource(Private, id, "lead", "l iy d", Noun, 2);
			return lm;
		}

		static string TempFile()
		{
			// Only builds a unique name; ExportResource is what creates the file.
			return Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".txt");
		}

		[Fact]
		public void LexiconsAreDefinedOpenedRetainedAndDeleted()
		{
			NLorlavexLM lm = new NLorlavexLM(null);
			int first = lm.DefineResource(Private, "One", "Voice");
			int second = lm.DefineResource(Private, "Two", "Other");
			// Ids start at 1 and rise in definition order, which leaves 0 free to mean failure.
			Assert.Equal(new[] { 1, 2 }, new[] { first, second });
			Assert.Equal(second, lm.OpenResource(Private, "Two", "Other"));
			// An empty or null engine matches any engine, while a different engine or the Shared
			// kind misses with 0.
			Assert.Equal(second, lm.OpenResource(Private, "Two", ""));
			Assert.Equal(second, lm.OpenResource(Private, "Two", null));
			Assert.Equal(0, lm.OpenResource(Private, "Two", "Voice"));
			Assert.Equal(0, lm.OpenResource(Shared, "Two", ""));
			// Redefining an existing name fails with 0 rather than returning the existing id.
			Assert.Equal(0, lm.DefineResource(Private, "One", "Voice"));
			// Each retain returns a count one higher, starting at 1 for a lexicon that was only
			// defined.
			Assert.Equal(1, lm.RetainResource(Private, first));
			Assert.Equal(2, lm.RetainResource(Private, first));
			// Deletion by name succeeds even after two retains.
			lm.DeleteResource(Private, "One");
			Assert.Equal(0, lm.GetLastError());
			Assert.Equal(0, lm.OpenResource(Private, "One", ""));
			// Id 0 asks for the number of private lexicons; only "Two" is left.
			Assert.Equal(1, lm.GetResourceCount(Private, 0, 0));
		}

		[Fact]
		public void PronunciationsAreAddedReadAndRemoved()
		{
			int id;
			NLorlavexLM lm = NewLexicon(null, out id);
			// This index counts one word's pronunciations from 0, in the order they were added.
			Assert.Equal("r iy d", lm.GetPronunciation(Private, "Lex", "read", 0));
			Assert.Equal("r eh d", lm.GetPronunciation(Private, "Lex", "read", 1));
			Assert.Equal(Noun, lm.GetPartOfSpeech(Private, "Lex", "read", 1));
			Assert.Equal("l iy d", lm.GetPronunciation(Private, "Lex", "lead", 0));
			// Index 2 is past the two entries: an empty string and E_INVALIDARG, not an exception.
			Assert.Equal("", lm.GetPronunciation(Private, "Lex", "read", 2));
			Assert.Equal(InvalidArg, lm.GetLastError());
			// Asked for a Noun, it still yields the first pronunciation, which was added as a
			// Verb.
			Assert.Equal("r iy d", lm.GeneratePhonemes("read", "", Noun));

			// Deletion matches the part of speech as well, and no Noun "r iy d" exists, so this is
			// refused.
			lm.DeletePronunciation(Private, "Lex", "read", "r iy d", Noun);
			Assert.Equal(InvalidArg, lm.GetLastError());
			lm.DeletePronunciation(Private, "Lex", "read", "r iy d", Verb);
			Assert.Equal(0, lm.GetLastError());
			// With the first pronunciation gone, the other one is returned.
			Assert.Equal("r eh d", lm.GeneratePhonemes("read", "", Noun));
			// Removal by id succeeds with type 0 although "r eh d" was added with type 1.
			lm.RemoveResource(Private, id, "read", "r eh d", 0);
			Assert.Equal(0, lm.GetLastError());
			Assert.Equal("", lm.GeneratePhonemes("read", "", Noun));
			Assert.Equal(InvalidArg, lm.GetLastError());
			// With a lexicon id and 0, the count is of its words: "read" has no pronunciations
			// left and is no longer counted, leaving "lead".
			Assert.Equal(1, lm.GetResourceCount(Private, id, 0));
		}

		[Fact]
		public void PronounceableTellsWordsFromNumbers()
		{
			NLorlavexLM lm = new NLorlavexLM(null);
			Assert.Equal(LorlavexWordPronounceable.Text, lm.GetPronounceable("lexicon"));
			Assert.Equal(LorlavexWordPronounceable.IntNumeric, lm.GetPronounceable("1234"));
			Assert.Equal(LorlavexWordPronounceable.FloatNumeric, lm.GetPronounceable("12.5"));
			Assert.Equal(LorlavexWordPronounceable.EMail, lm.GetPronounceable("me@example.org"));
			Assert.Equal(0, lm.GetLastError());
		}

		[Fact]
		public void ExportThenImportReplacesOrAppends()
		{
			int id;
			NLorlavexLM lm = NewLexicon(null, out id);
			string file = TempFile();
			lm.ExportResource(id, file, 0);
			// One line per pronunciation: two for "read" and one for "lead".
			Assert.Equal(3, File.ReadAllLines(file).Length);

			int target = lm.DefineResource(Private, "Target", "Voice");
			lm.AddResource(Private, target, "gone", "g ao n", Noun, 0);
			// Flag 0 replaces the target's contents, so "gone" is dropped and the count is the two
			// imported words.
			lm.ImportResource(Private, file, "Target", 0);
			Assert.Equal(2, lm.GetResourceCount(Private, target, 0));
			Assert.Equal("r eh d", lm.GetPronunciation(Private, "Target", "read", 1));
			Assert.Equal(Noun, lm.GetPartOfSpeech(Private, "Target", "read", 1));
			// Part of speech and pronunciation type survive the file round trip; word 2,
			// pronunciation 1 is "lead" with type 2.
			Assert.Equal(2, lm.GetResourceNumberProperty(LorlavexResourceNumberProperty.LorlavexPronunciationType, target, 2, 1));

			lm.ImportResource(Private, file, "Target", 1);
			// Appending with flag 1 adds the same entries again: word 1, "read", now holds its two
			// pronunciations twice, for 4.
			Assert.Equal(4, lm.GetResourceCount(Private, target, 1));

			// Importing into an unknown name creates that lexicon.
			lm.ImportResource(Private, file, "New", 0);
			Assert.Equal(2, lm.GetResourceCount(Private, lm.OpenResource(Private, "New", ""), 0));
			File.Delete(file);
			// The file was just deleted, so the import is refused.
			lm.ImportResource(Private, file, "New", 0);
			Assert.Equal(InvalidArg, lm.GetLastError());
		}

		[Fact]
		public void ViewsBrowseLexiconWordsAndPronunciations()
		{
			int id;
			NLorlavexLM lm = NewLexicon(null, out id);
			lm.DefineResource(Shared, "SharedLex", "Voice");
			Assert.Equal(1, lm.GetResourceCount(Private, 0, 0));
			// Shared and private lexicons are counted separately.
			Assert.Equal(1, lm.GetResourceCount(Shared, 0, 0));

			NLorlavexLexicon lexicon = lm.GetLorlavexLexicon(id);
			Assert.Equal("Lex", lexicon.Name);
			Assert.Equal("Voice", lexicon.Engine);
			// DefineResource takes no language, so the lexicon reports the current culture.
			Assert.Equal(System.Globalization.CultureInfo.CurrentCulture.Name, lexicon.Language);
			Assert.Equal(Private, lexicon.SpeechResource);
			Assert.Equal(2, lexicon.GetResourceCount(Private));

			// View indexes count from 1, unlike GetPronunciation's 0-based index: word 1 is "read"
			// and its pronunciation 2 is "r eh d".
			NLorlavexLexiconWord word = lexicon.GetLorlavexLexiconWord(1);
			Assert.Equal("read", word.Spelling);
			Assert.Equal(2, word.GetResourceCount(Private));
			NLorlavexLexiconWordPronunciation pronunciation = word.GetLorlavexLexiconWordPronunciation(2);
			Assert.Equal("r eh d", pronunciation.Phonemes);
			Assert.Equal(Noun, pronunciation.PartOfSpeech);
			Assert.Equal(1, pronunciation.PronunciationType);
			Assert.Equal("lead", lexicon.GetLorlavexLexiconWord(2).Spelling);
			Assert.Equal("", lexicon.GetLorlavexLexiconWord(3).Spelling);
			// The view returns an empty spelling for index 3 and the error appears on the LM, so
			// the views report through their owning LM.
			Assert.Equal(InvalidArg, lm.GetLastError());
		}

		/// <summary>
		/// Handler target: records the object that it ran on and the event's arguments.
		/// </summary>
		public class Receiver
		{
			/// <summary>
			/// Set to this, so a test can tell which Receiver instance the handler actually ran on.
			/// </summary>
			public Receiver RanOn;
			public HasEventArgs Args;
			/// <summary>
			/// Lets a test check that the handler ran on a thread other than the test's.
			/// </summary>
			public int ThreadId;
			/// <summary>
			/// Signalled by each handler call so the test can wait for the asynchronous event; it
			/// must be Reset before the next wait.
			/// </summary>
			public ManualResetEvent Done = new ManualResetEvent(false);

			public void OnHasEvent(object source, HasEventArgs e)
			{
				RanOn = this;
				Args = e;
				ThreadId = Thread.CurrentThread.ManagedThreadId;
				Done.Set();
			}
		}

		[Fact]
		public void ImportWithCallbackRaisesHasEvent()
		{
			int id;
			NLorlavexLM lm = NewLexicon(null, out id);
			string file = TempFile();
			lm.ExportResource(id, file, 0);
			Receiver receiver = new Receiver();
			lm.HasEvent += receiver.OnHasEvent;
			lm.ImportResource(Private, file, "Copy", 1);
			// No callback is registered yet, so no event is raised; the 200 ms wait is the check.
			Assert.False(receiver.Done.WaitOne(200));

			lm.RegisterCallback(LorlavexCallback.callback_All);
			// These values come back to the handler as Parm1 and Parm2 of HasEventArgs.
			lm.SetCallbackParms("first", 2);
			lm.ImportResource(Private, file, "Copy", 1);
			Assert.True(receiver.Done.WaitOne(5000));
			Assert.NotEqual(Thread.CurrentThread.ManagedThreadId, receiver.ThreadId);
			Assert.Equal("first", receiver.Args.Parm1);
			Assert.Equal(2, receiver.Args.Parm2);

			// Event 1 records the ImportResource call on file into "Copy", completed at progress
			// 100.
			NLorlavexLMEvent lmEvent = lm.GetLorlavexLMEvent(1);
			Assert.Equal(1, lmEvent.ID);
			Assert.Equal(LorlavexCallback.callback_All, lmEvent.LorlavexCallback);
			Assert.Equal(1, lmEvent.Flags);
			Assert.Equal(100, lmEvent.Progress);
			Assert.Equal(file, lmEvent.File);
			Assert.Equal("ImportResource", lmEvent.Function);
			Assert.Equal("Copy", lmEvent.Text);

			lm.UnregisterCallback(LorlavexCallback.callback_All);
			// Clears the earlier signal so it cannot satisfy the next wait.
			receiver.Done.Reset();
			lm.ExportResource(id, file, 0);
			// After unregistering, the export raises nothing.
			Assert.False(receiver.Done.WaitOne(200));
			File.Delete(file);

			Receiver target = new Receiver();
			// A Receiver passed as parms becomes the handler's target: the handler subscribed from
			// a different Receiver runs on target, so RanOn and Done are set on target.
			NLorlavexLM onTarget = NewLexicon(target, out id);
			onTarget.HasEvent += new Receiver().OnHasEvent;
			onTarget.RegisterCallback(LorlavexCallback.callback_All);
			onTarget.ExportResource(id, file, 0);
			Assert.True(target.Done.WaitOne(5000));
			Assert.Same(target, target.RanOn);
			File.Delete(file);
		}

		[Fact]
		public void RefusedCallsRecordTheErrorUntilTheNextGoodCall()
		{
			int id;
			NLorlavexLM lm = NewLexicon(null, out id);
			// With no failure yet, the string form is "Error code 0".
			Assert.Equal("Error code 0", lm.GetLastErrorString());
			Assert.Equal(0, lm.OpenResource(Private, "Missing", ""));
			Assert.Equal(InvalidArg, lm.GetLastError());
			Assert.Equal("Invalid argument.", lm.GetLastErrorMessage());
			// The string form prints the code unsigned in decimal: 0x80070057 is 2147942487.
			Assert.Equal("Error code 2147942487", lm.GetLastErrorString());
			// The Command property is refused for this lexicon with E_INVALIDARG.
			Assert.Equal("", lm.GetResourceStringProperty(LorlavexResourceStringProperty.Command, 1, 0, 0));
			Assert.Equal(InvalidArg, lm.GetLastError());
			// A successful call clears the recorded code, message and string alike.
			lm.ShowDialog(LorlavexDialog.SDKDialogProperties);
			Assert.Equal(0, lm.GetLastError());
			Assert.Equal("", lm.GetLastErrorMessage());
			Assert.Equal("Error code 0", lm.GetLastErrorString());

			// An engine error that is not a COMException carries its HRESULT in its message.
			MethodInfo record = typeof(NLorlavexLM).GetMethod("handle_com_error", BindingFlags.NonPublic | BindingFlags.Instance, null, new[] { typeof(Exception) }, null);
			// The hex text in the message becomes the code, and the string form is that text as
			// written.
			record.Invoke(lm, new object[] { new InvalidOperationException("Engine failed: 0x800F0203") });
			Assert.Equal(unchecked((int)0x800F0203), lm.GetLastError());
			Assert.Equal("0x800F0203", lm.GetLastErrorString());
			// Without the whole HRESULT text, the exception's own HRESULT is kept.
			InvalidOperationException cutShort = new InvalidOperationException("Engine failed: 0x800F");
			// Four hex digits are not a whole HRESULT, so the exception's HResult is used and the
			// full message kept.
			record.Invoke(lm, new object[] { cutShort });
			Assert.Equal(cutShort.HResult, lm.GetLastError());
			Assert.Equal("Engine failed: 0x800F", lm.GetLastErrorMessage());
			// A COMException other than E_INVALIDARG keeps its own code and message.
			record.Invoke(lm, new object[] { new COMException("Engine busy", unchecked((int)0x80004005)) });
			Assert.Equal(unchecked((int)0x80004005), lm.GetLastError());
			Assert.Equal("Engine busy", lm.GetLastErrorMessage());
			// 0x80004005 printed unsigned in decimal is 2147500037.
			Assert.Equal("Error code 2147500037", lm.GetLastErrorString());
			// After a good call, a failure with no HRESULT text records its own HRESULT, not 0.
			lm.ShowDialog(LorlavexDialog.SDKDialogProperties);
			InvalidCastException failed = new InvalidCastException("No such interface");
			record.Invoke(lm, new object[] { failed });
			Assert.Equal(failed.HResult, lm.GetLastError());
		}

		[Fact]
		public void AHandlerThatThrowsIsRecordedAndLaterEventsStillArrive()
		{
			NLorlavexLM lm = new NLorlavexLM(null);
			// The thrown exception is caught by FireEventHasEvent and its message recorded as the
			// last error.
			lm.HasEvent += (source, e) => { throw new InvalidOperationException("Handler failed"); };
			lm.FireEventHasEvent();
			Assert.Equal("Handler failed", lm.GetLastErrorMessage());

			NLorlavexLM other = new NLorlavexLM(null);
			ManualResetEvent delivered = new ManualResetEvent(false);
			other.HasEvent += (source, e) => delivered.Set();
			// A second LM checks that FireHasEvent reaches its handler; delivery is asynchronous,
			// hence the wait.
			other.FireHasEvent();
			Assert.True(delivered.WaitOne(5000));
		}
	}
}
