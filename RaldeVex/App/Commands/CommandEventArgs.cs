/*
 * Event data pairing an AppCommand with a PayloadItem; both stay null until they are set through
 * the two-argument constructor, the Command property or SetPayload.
 */
#region

using System;
using System.Runtime.CompilerServices;

#endregion

namespace App.Commands
{
	internal class CommandEventArgs : EventArgs
	{
		#region Constructors

		[MethodImpl(MethodImplOptions.NoInlining)]
		public CommandEventArgs()
		{
		}

		/// <summary>
		/// Stores both arguments as given, with no null check, so either one may stay null.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		public CommandEventArgs(AppCommand command, PayloadItem payload)
		{
			this.command = command;
			this.payload = payload;
		}

		#endregion

		#region Properties

		AppCommand command = null;

		public AppCommand Command
		{
			[MethodImpl(MethodImplOptions.NoInlining)]
			get { return command; }
			[MethodImpl(MethodImplOptions.NoInlining)]
			set { command = value; }
		}

		#endregion

		#region Payload

		/// <summary>
		/// The payload is read and replaced through this method pair rather than a property, and
		/// both methods use the same field.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		public PayloadItem GetPayload()
		{
			return payload;
		}

		[MethodImpl(MethodImplOptions.NoInlining)]
		public void SetPayload(PayloadItem payload)
		{
			this.payload = payload;
		}

		#endregion

		PayloadItem payload = null;
	}
}
