// Namespaces that the code imports and uses nothing from; no other file declares a type in them.
namespace Syrono.Web.Models.DAO { }
namespace Syrono.Web.Converter { }
namespace Syrono.Web.Responses { }
namespace Syrono.Web.Libs { }
namespace Syrono.Library.Helper { }
namespace Syrono.Library.Authentication.Models { }
namespace Syrono.Library.Data.Models { }
namespace Syrono.DraneNix.SO { }
