/*
 * Checks that an AxFvxPairEdge created without an attached ActiveX control throws
 * InvalidActiveXStateException on a property read, a property write and a method call.
 */
using System.Windows.Forms;
using AxFVXCOMPAIREDGELib;
using Xunit;

public class AxFvxPairEdgeTests
{
    [Fact]
    public void UnattachedControlRefusesPropertiesAndMethods()
    {
        // The control is never added to a form or created.
        var pairEdge = new AxFvxPairEdge();
        Assert.Throws<AxHost.InvalidActiveXStateException>(() => pairEdge.Threshold);
        Assert.Throws<AxHost.InvalidActiveXStateException>(() => pairEdge.LineNum = 3);
        Assert.Throws<AxHost.InvalidActiveXStateException>(() => pairEdge.Execute(null, null, out int count));
    }
}
