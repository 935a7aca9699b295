/*
 * Checks that the event provider for the sensor driver's COM events finds its connection point
 * through the container it is given, advises one sink for each added handler, passes calls on
 * those sinks to the handlers, and unadvises on removal and on Dispose. FakeConnectionPoint acts
 * as both container and point: it records the interface asked for and keeps the advised sinks by
 * cookie.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices.ComTypes;
using DorleBex;
using Xunit;

namespace Selvolia.CSharpTests {
	/// <summary>
	/// Connection point standing in for the driver's: keeps the advised sinks by cookie.
	/// </summary>
	class FakeConnectionPoint : IConnectionPoint, IConnectionPointContainer {
		public Guid Requested;
		public readonly Dictionary<int, _DDixeldEvents> Sinks = new Dictionary<int, _DDixeldEvents>();
		/// <summary>
		/// Cookies count up from 1 and are never reused, so each advised sink gets its own key.
		/// </summary>
		int next = 1;

		public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP) { Requested = riid; ppCP = this; }
		public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { throw new NotSupportedException(); }
		/// <summary>
		/// The cast throws if the provider advises an object that is not a _DDixeldEvents sink.
		/// </summary>
		public void Advise(object pUnkSink, out int pdwCookie) { pdwCookie = next++; Sinks.Add(pdwCookie, (_DDixeldEvents)pUnkSink); }
		public void Unadvise(int dwCookie) { Sinks.Remove(dwCookie); }
		public void GetConnectionInterface(out Guid pIID) { pIID = typeof(_DDixeldEvents).GUID; }
		public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { ppCPC = this; }
		public void EnumConnections(out IEnumConnections ppEnum) { throw new NotSupportedException(); }

		public void Fire(Action<_DDixeldEvents> call) {
			// Iterates over a copy because a sink that unadvises during the call would otherwise
			// change the dictionary mid-enumeration, which throws.
			foreach (var sink in new List<_DDixeldEvents>(Sinks.Values)) call(sink);
		}
	}

	public class DorleBexEventProviderTests {
		[Fact]
		public void PassesDriverEventsToHandlers() {
			var point = new FakeConnectionPoint();
			_DDixeldEvents_Event provider = new _DDixeldEvents_EventProvider(point);
			string host = null;
			int status = -1;
			provider.ImageExist += h => host = h;
			provider.DixleStatus += s => status = s;

			Assert.Equal(typeof(_DDixeldEvents).GUID, point.Requested);
			// One sink for each of the two handlers, even though they are for different events.
			Assert.Equal(2, point.Sinks.Count);
			point.Fire(sink => sink.ImageExist("XRAY-1"));
			point.Fire(sink => sink.DixleStatus(7));
			Assert.Equal("XRAY-1", host);
			Assert.Equal(7, status);
		}

		[Fact]
		public void RemovingOneHandlerUnadvisesOnlyItsSink() {
			var point = new FakeConnectionPoint();
			var provider = new _DDixeldEvents_EventProvider(point);
			var calls = new List<string>();
			_DDixeldEvents_ImageExistEventHandler first = h => calls.Add("first " + h);
			_DDixeldEvents_ImageExistEventHandler second = h => calls.Add("second " + h);
			provider.ImageExist += first;
			provider.ImageExist += second;

			provider.ImageExist -= first;
			// Removing the first handler must leave the second handler's sink advised.
			Assert.Single(point.Sinks);
			point.Fire(sink => sink.ImageExist("A"));
			Assert.Equal(new[] { "second A" }, calls);

			// Dispose must unadvise every sink that is still advised.
			provider.Dispose();
			Assert.Empty(point.Sinks);
		}
	}
}
