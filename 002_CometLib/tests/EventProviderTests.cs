using System;
using Xunit;

namespace CometLib.Tests
{
	/// <summary>
	/// The event provider that hooks QDirChanged handlers to the Comet host's connection point.
	/// </summary>
	public class EventProviderTests
	{
		[Fact]
		public void RemovingAHandlerThatWasNeverAddedDoesNothing()
		{
			Type provider = typeof(CometFiles).Assembly.GetType("CometLib._ICometEvents_EventProvider");
			var events = (_ICometEvents_Event)Activator.CreateInstance(provider, new object[] { null });
			events.QDirChanged -= fileSpec => { };
		}
	}
}
