namespace App.Commands
{
	/// <summary>
	/// The payload that a CommandEventArgs carries beside its command.
	/// </summary>
	internal class PayloadItem
	{
	}
}
