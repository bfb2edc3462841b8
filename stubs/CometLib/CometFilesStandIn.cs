namespace CometLib { public class CometFilesStandIn {} }
