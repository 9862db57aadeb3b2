namespace NProfileKitLib
{
	/// <summary>
	/// The enums of the profile manager's type library that INLorlavexPM's signatures use. Only
	/// the members that those signatures name are declared.
	/// </summary>
	public enum LorlavexSpeechResource
	{
	}

	public enum LorlavexNumberProperty
	{
	}

	public enum LorlavexResourceNumberProperty
	{
	}

	public enum LorlavexResourceStringProperty
	{
	}

	public enum LorlavexEngineAPI
	{
	}

	public enum LorlavexAcousticEnvironment
	{
	}

	public enum LorlavexEnumeration
	{
	}

	public enum LorlavexCallback
	{
	}

	public enum LorlavexStringProperty
	{
	}

	public enum LorlavexTrainingProperty
	{
	}

	public enum LorlavexDialog
	{
	}

	public enum LorlavexRecordingObject
	{
		CROMultiMedia = 0
	}

	public enum LorlavexAudioFormat
	{
		CAFDefault = 0
	}
}
