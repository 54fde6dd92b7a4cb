// Stand-in for System.Windows.Forms.AxHost in each ActiveX wrapper namespace, so the wrappers' AxHost is the ActiveXHost stand-in.
namespace AxMibeLix { public class AxHost : AxHostStandIn.ActiveXHost { protected AxHost(string clsid) : base(clsid) { } } }
namespace AxSelnoBex { public class AxHost : AxHostStandIn.ActiveXHost { protected AxHost(string clsid) : base(clsid) { } } }
namespace AxIxviNex { public class AxHost : AxHostStandIn.ActiveXHost { protected AxHost(string clsid) : base(clsid) { } } }
namespace AxJalviZa { public class AxHost : AxHostStandIn.ActiveXHost { protected AxHost(string clsid) : base(clsid) { } } }
namespace AxEvsaTor { public class AxHost : AxHostStandIn.ActiveXHost { protected AxHost(string clsid) : base(clsid) { } } }
