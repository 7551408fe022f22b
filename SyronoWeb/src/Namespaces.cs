// Namespaces that the code imports and uses nothing from; they hold no type of the first commit.
namespace Syrono.Web.Models.DAO { }
namespace Syrono.Web.Converter { }
namespace Syrono.Web.Responses { }
namespace Syrono.Web.Libs { }
namespace Syrono.Library.Helper { }
namespace Syrono.Library.Authentication.Models { }
namespace Syrono.Library.Data.Models { }
namespace Syrono.DraneNix.SO { }
