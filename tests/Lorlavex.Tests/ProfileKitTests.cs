/*
 * Tests NLorlavexPMEvent, which reads an event's fields through the NLorlavexObject it is given.
 * One test feeds it a stub that answers each number property with the property's own enum value,
 * so the begin and end time stamps must come from different properties. The other records an
 * import event on a real NLorlavexLM and compares the PM event with the LM's own event view, field
 * by field.
 */
using System;
using System.IO;
using Lorlavex.LexiconKit;
using Lorlavex.ProfileKit;
using Lorlavex.Shared;
using Xunit;

namespace Lorlavex.Tests
{
	public class ProfileKitTests
	{
		/// <summary>
		/// Answers each number property with its own number.
		/// </summary>
		class PropertyNumbers : NLorlavexObject
		{
			public override int GetLastError() { return 0; }
			public override string GetLastErrorMessage() { return ""; }
			public override string GetLastErrorString() { return ""; }
			public override int GetResourceCount(LorlavexSpeechResource resource, int index1, int index2) { return 0; }
			/// <summary>
			/// Returning the property itself gives each property a distinct value, so reading the
			/// wrong one shows.
			/// </summary>
			public override int GetResourceNumberProperty(LorlavexResourceNumberProperty property, int index1, int index2, int index3) { return (int)property; }
			public override string GetResourceStringProperty(LorlavexResourceStringProperty property, int index1, int index2, int index3) { return ""; }
		}

		[Fact]
		public void PMEventReadsTheBeginAndEndTimeStampsApart()
		{
			NLorlavexPMEvent pmEvent = new NLorlavexPMEvent(new PropertyNumbers(), 1);
			// The stamps are read as UTC FILETIME values.
			Assert.Equal(DateTime.FromFileTimeUtc((long)LorlavexResourceNumberProperty.TimeStamp), pmEvent.TimeStampBegin);
			Assert.Equal(DateTime.FromFileTimeUtc((long)LorlavexResourceNumberProperty.TimeStampEnd), pmEvent.TimeStampEnd);
		}

		[Fact]
		public void PMEventReadsTheLexiconEventThroughNLorlavexObject()
		{
			const LorlavexSpeechResource Private = LorlavexSpeechResource.lorlavexSpeechResource_PrivateLexicon;
			NLorlavexLM lm = new NLorlavexLM(null);
			int id = lm.DefineResource(Private, "Lex", "Voice");
			lm.AddResource(Private, id, "read", "r iy d", (LorlavexPartOfSpeech)1, 0);
			string file = Path.GetTempFileName();
			lm.ExportResource(id, file, 0);
			// Registering before the import is what records event 1.
			lm.RegisterCallback(LorlavexCallback.callback_All);
			lm.ImportResource(Private, file, "Copy", 0);
			File.Delete(file);

			NLorlavexPMEvent pmEvent = new NLorlavexPMEvent(lm, 1);
			NLorlavexLMEvent lmEvent = lm.GetLorlavexLMEvent(1);
			Assert.Equal(LorlavexCallback.callback_All, pmEvent.LorlavexCallback);
			Assert.Equal(lmEvent.LorlavexCallback, pmEvent.LorlavexCallback);
			Assert.Equal(file, pmEvent.File);
			Assert.Equal(lmEvent.File, pmEvent.File);
			Assert.Equal("ImportResource", pmEvent.Function);
			Assert.Equal(lmEvent.Function, pmEvent.Function);
			Assert.Equal(1, pmEvent.ID);
			Assert.Equal(lmEvent.ID, pmEvent.ID);
			Assert.Equal(lmEvent.Progress, pmEvent.Progress);
			Assert.Equal("Copy", pmEvent.Text);
			Assert.Equal(lmEvent.Text, pmEvent.Text);
			Assert.Equal(0, lm.GetLastError());

			// Command and Phrase do not apply to a lexicon event: each returns empty and leaves a
			// nonzero error on the LM.
			Assert.Equal("", pmEvent.Command);
			Assert.NotEqual(0, lm.GetLastError());
			Assert.Equal("", pmEvent.Phrase);
			Assert.NotEqual(0, lm.GetLastError());
		}
	}
}
