/*
 * Maps one row of the SQL Server table dbo.VS4TARInvoice to an object that LINQ to SQL can query,
 * track and write back. Each column has a private field and a public property. The setter acts
 * only when the new value differs: it raises PropertyChanging, stores the value, then raises
 * PropertyChanged with the property's name. The context's change tracker relies on that order to
 * note the row as modified while the old values are still present. Rows read from the database
 * fill the fields directly through each column's Storage name, so loading raises no events. The
 * row also holds a set of VS4TARInvoiceMB rows joined on TIvoNo, whose attach and detach callbacks
 * point each child back at this row.
 */
namespace Syrono.Cloud.dbContext
{
	using System.Data.Linq;
	using System.Data.Linq.Mapping;
	using System.Data;
	using System.Linq.Expressions;
	using System.ComponentModel;
	using System;

	/// <summary>
	/// The Table mapping ties the class to dbo.VS4TARInvoice. LINQ to SQL creates instances with
	/// the public parameterless constructor when it materializes query results. It uses the two
	/// implemented interfaces to learn about edits as they happen, instead of keeping a full copy
	/// of every loaded row for later comparison. No column is marked as a version or timestamp, so
	/// LINQ to SQL's default update check applies to the mapped columns. If the stored row was
	/// changed elsewhere since it was read, an update can end in a change conflict at submit.
	/// </summary>
	[global::System.Data.Linq.Mapping.TableAttribute(Name="dbo.VS4TARInvoice")]
	public class VS4TARInvoice : INotifyPropertyChanging, INotifyPropertyChanged
	{
		/// <summary>
		/// One shared args object carries an empty property name, which tells listeners that the
		/// object as a whole is about to change rather than a named member. Reusing it saves an
		/// allocation on every setter call and every child attach or detach. Because the name is
		/// never filled in, a PropertyChanging listener cannot tell from these args which column is
		/// being set.
		/// </summary>
		private static PropertyChangingEventArgs emptyChangingEventArgs = new PropertyChangingEventArgs(String.Empty);

		/// <summary>
		/// Raised before any column value changes and before a child is linked or unlinked. For a
		/// row attached to a DataContext, the LINQ to SQL change tracker subscribes to this event.
		/// On the first notification it records the row as modified while the old values are still
		/// in the fields.
		/// </summary>
		public event PropertyChangingEventHandler PropertyChanging;

		/// <summary>
		/// Raised after a column value has been stored, carrying that column's property name for
		/// data binding or other observers. The child-set callbacks at the end of the class raise
		/// only PropertyChanging, so adding or removing a child never triggers this event.
		/// </summary>
		public event PropertyChangedEventHandler PropertyChanged;

		/// <summary>
		/// Called by every column setter before its field is overwritten, and by both child-set
		/// callbacks. With no subscriber, as on a new object that is not yet attached to a context,
		/// the null check makes the call do nothing, so setting values on a detached object costs
		/// no more than the assignment.
		/// </summary>
		protected virtual void SendPropertyChanging()
		{
			if ((this.PropertyChanging != null))
			{
				// Passes this row as the sender, so a single handler subscribed to many rows can
				// tell which row is about to change, though not which column.
				this.PropertyChanging(this, emptyChangingEventArgs);
			}
		}

		/// <summary>
		/// Builds new args on each call holding the exact name passed by the setter. That string
		/// must match the property's own name for binding targets to refresh. A mistyped name would
		/// still raise the event but would update nothing bound to the real property.
		/// </summary>
		protected virtual void SendPropertyChanged(string propertyName)
		{
			if ((this.PropertyChanged != null))
			{
				// The args object is created only when someone is subscribed, because the
				// allocation sits inside the null check.
				this.PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
			}
		}

		/// <summary>
		/// The fields below are written directly by LINQ to SQL when a row is read, because each
		/// ColumnAttribute names one of them as Storage. A freshly loaded object therefore holds
		/// database values without any setter having run or any event having fired. On a new object
		/// every field, including the key, starts out null.
		/// </summary>
		private string _TIvoNo;

		/// <summary>
		/// Backs a TinyInt column, so any value read from the database lies between 0 and 255,
		/// which matches the byte range. Null stands for a database NULL.
		/// </summary>
		private System.Nullable<byte> _TIvoBalanceFlag;

		private System.Nullable<short> _TIvoType;

		private string _TIvoTRBKCode;

		private string _TIvoTRCACode;

		private System.Nullable<short> _TIvoMode;

		/// <summary>
		/// Null maps to NULL in the DateTime column. A non-null value must fall inside the SQL
		/// datetime range, whose earliest day is far later than DateTime.MinValue. An uninitialized
		/// default(DateTime) assigned here is therefore accepted by the setter but fails when the
		/// row is written.
		/// </summary>
		private System.Nullable<System.DateTime> _TIvoDate;

		private System.Nullable<System.DateTime> _TIvoDueDate;

		private System.Nullable<short> _TIvoGLMethod;

		private string _TIvoTGLTNo;

		private string _TIvoTTeTNo;

		private string _TIvoTaxNo;

		private string _TIvoRefNo;

		private System.Nullable<System.DateTime> _TIvoRefDate;

		private string _TIvoRefNo2;

		private System.Nullable<System.DateTime> _TIvoRefDate2;

		private string _TIvoPONo;

		private string _TIvoSOCode;

		private string _TIvoJobCode;

		private string _TIvoTJobNo;

		/// <summary>
		/// Backs an Int column rather than the SmallInt used by most numeric codes here, so values
		/// above 32767 fit.
		/// </summary>
		private System.Nullable<int> _TIvoTJbMLn;

		private string _TIvoTPrjCode;

		private string _TIvoTBraCode;

		private string _TIvoTEmpCode;

		private string _TIvoSaleName;

		private System.Nullable<System.DateTime> _TIvoDeliveryDate;

		private string _TIvoDeliveryTo;

		private string _TIvoTARNCode;

		private string _TIvoTARDCode;

		private string _TIvoContactNote;

		private string _TIvoContactName;

		private string _TIvoCustomerName;

		private string _TIvoCusAddress;

		private string _TIvoCustomerName2;

		private string _TIvoCusAddress2;

		private string _TIvoConsignee;

		private string _TIvoNotifyParty;

		/// <summary>
		/// Money columns keep four decimal places. A decimal with more fractional digits, for
		/// example 10.12345, is stored as 10.1235 and comes back different on the next read.
		/// </summary>
		private System.Nullable<decimal> _TIvoCostTotal;

		private System.Nullable<short> _TIvoPriceChannel;

		private string _TIvoChannelName;

		private System.Nullable<decimal> _TIvoDiscountList;

		private System.Nullable<decimal> _TIvoSubTotal;

		private string _TIvoDiscountText;

		private System.Nullable<decimal> _TIvoDiscountTotal;

		private System.Nullable<decimal> _TIvoNetTotal;

		private string _TIvoDepositText;

		private System.Nullable<decimal> _TIvoDeposit;

		private System.Nullable<decimal> _TIvoTotal;

		private System.Nullable<decimal> _TIvoTotalFOB;

		private string _TIvoTCurCode;

		/// <summary>
		/// The Float column maps to double, so the value is binary floating point. A rate typed as
		/// 0.1 is held as the nearest double, not exactly one tenth, and converting it to decimal
		/// for money arithmetic needs an explicit cast.
		/// </summary>
		private System.Nullable<double> _TIvoExchangeRate;

		private System.Nullable<decimal> _TIvoTotalInRate;

		private System.Nullable<short> _TIvoVATType;

		private System.Nullable<float> _TIvoVATRate;

		private System.Nullable<decimal> _TIvoTaxBase;

		private System.Nullable<decimal> _TIvoVATTotal;

		private System.Nullable<decimal> _TIvoGrandTotal;

		private System.Nullable<decimal> _TIvoNOTAXTotal;

		private System.Nullable<decimal> _TIvoWTaxBase;

		private System.Nullable<float> _TIvoWTaxRate;

		private System.Nullable<decimal> _TIvoWTaxTotal;

		private System.Nullable<decimal> _TIvoNetPayment;

		private System.Nullable<decimal> _TIvoBaseArrears;

		private System.Nullable<decimal> _TIvoArrears;

		private System.Nullable<decimal> _TIvoAdjustTotal;

		private System.Nullable<decimal> _TIvoBaseAvailable;

		private System.Nullable<decimal> _TIvoAvailable;

		private System.Nullable<decimal> _TIvoRewardTotal;

		private System.Nullable<decimal> _TIvoPremiumTotal;

		private System.Nullable<decimal> _TIvoCommissionBase;

		/// <summary>
		/// Unlike the Real rate columns, this rate is text in an NVarChar(30) column. The class
		/// accepts any string, including one that does not parse as a number, and any arithmetic on
		/// it needs a parse step first.
		/// </summary>
		private string _TIvoCommissionRate;

		private System.Nullable<decimal> _TIvoCommission;

		private string _TIvoBaseIncoType;

		private string _TIvoIncoType;

		private string _TIvoIncoTerms;

		private System.Nullable<decimal> _TIvoOtherFee;

		private System.Nullable<decimal> _TIvoTransportFee;

		private System.Nullable<decimal> _TIvoHandlingFee;

		private System.Nullable<decimal> _TIvoFreightFee;

		private System.Nullable<decimal> _TIvoInsurance;

		/// <summary>
		/// Despite the name, the field is a nullable decimal mapped to a Money column, not a text
		/// column.
		/// </summary>
		private System.Nullable<decimal> _TIvoTransportDesc;

		private System.Nullable<decimal> _TIvoDuty;

		private string _TIvoShipBy;

		private string _TIvoCountryOrigin;

		private string _TIvoDestination;

		private string _TIvoCondition;

		private System.Nullable<short> _TIvoConditionDay;

		/// <summary>
		/// Backs a Real column as float and sits between two SmallInt day counts.
		/// </summary>
		private System.Nullable<float> _TIvoCondition1;

		private System.Nullable<short> _TIvoConditionDay1;

		private string _TIvoPaymentNote;

		private string _TIvoStatementNote;

		private string _TIvoTShpCode;

		private string _TIvoDeliveryNote;

		private string _TIvoPackingNote;

		private string _TIvoCustom1;

		private string _TIvoCustom2;

		private string _TIvoCustom3;

		private string _TIvoCustom4;

		private string _TIvoCustom5;

		private string _TIvoCustom6;

		private string _TIvoCartonName;

		private System.Nullable<double> _TIvoTotalCarton;

		private System.Nullable<double> _TIvoTotalNW;

		private System.Nullable<double> _TIvoTotalGW;

		private System.Nullable<short> _TIvoDayAvailable;

		private string _TIvoDescription;

		private string _TIvoTSOTCode;

		private System.Nullable<short> _TIvoDeliveryStatus;

		private System.Nullable<short> _TIvoBillStatus;

		private System.Nullable<short> _TIvoCardFlag;

		private System.Nullable<short> _TIvoTaxFlag;

		private string _TIvoCreateCode;

		private string _TIvoCreateBy;

		private System.Nullable<System.DateTime> _TIvoCreateDate;

		private string _TIvoEditCode;

		private string _TIvoEditBy;

		private System.Nullable<System.DateTime> _TIvoEditDate;

		private System.Nullable<short> _TIvoConfirmStatus;

		private string _TIvoConfirmBy;

		private System.Nullable<System.DateTime> _TIvoConfirmDate;

		private System.Nullable<short> _TIvoApproveStatus;

		private string _TIvoApproveBy;

		private System.Nullable<System.DateTime> _TIvoApproveDate;

		private string _TIvoApproveNote;

		private System.Nullable<short> _TIvoRevision;

		private System.Nullable<short> _TIvoCancelStatus;

		private string _TIvoCancelNo;

		private string _TIvoCancelBy;

		private System.Nullable<System.DateTime> _TIvoCancelDate;

		private string _TIvoCancelNote;

		private System.Nullable<short> _TIvoFlag1;

		private System.Nullable<short> _TIvoFlag2;

		/// <summary>
		/// Backs a DateTime column, unlike the SmallInt flags declared just before it, so it holds
		/// a date and time rather than a small number.
		/// </summary>
		private System.Nullable<System.DateTime> _TIvoFlag3;

		private string _TIvoTRouCode;

		private string _TIvoCustomNo;

		private System.Nullable<System.DateTime> _TIvoCustomDate;

		private System.Nullable<decimal> _TIvoPMCostTotal;

		private System.Nullable<int> _TIvoTOTNLn;

		private System.Nullable<short> _TIvoDeliveryCond;

		private System.Nullable<System.DateTime> _TIvoLoadingDate;

		private System.Nullable<System.DateTime> _TIvoStartAgingDate;

		private System.Nullable<short> _TIvoIgnoreArrears;

		private string _TIvoBoxList;

		private System.Nullable<double> _TIvoExchangeRate2;

		private string _TIvoNote;

		private System.Nullable<double> _TIvoTotalQuantity;

		private string _TIvoTPOSCode;

		private System.Nullable<short> _TIvoReceiptStatus;

		private System.Nullable<short> _TIvoManualArrear;

		private System.Nullable<short> _TIvoCardStatus;

		private string _TIvoRefNo3;

		private string _TIvoTARWCode;

		private System.Nullable<double> _TIvoTotalVolumeM;

		private string _TIvoRefNo4;

		private System.Nullable<System.DateTime> _TIvoLastPayDate;

		private System.Nullable<short> _TIvoInvoiceStatus;

		private System.Nullable<short> _TIvoCNStatus;

		/// <summary>
		/// Holds the child rows joined on TIvoNo. It is created once in the constructor, and the
		/// property setter changes only its contents through Assign, so the reference stays the
		/// same for the object's life.
		/// </summary>
		private EntitySet<VS4TARInvoiceMB> _VS4TARInvoiceMBs;

		/// <summary>
		/// Wires the child set to this row's callbacks before any child can be added. Every add or
		/// remove, whether from caller code or from LINQ to SQL filling the set, then goes through
		/// attach_VS4TARInvoiceMBs or detach_VS4TARInvoiceMBs.
		/// </summary>
		public VS4TARInvoice()
		{
			// The delegates are bound to this instance, so each row's set calls back into its own
			// row. Without them, a child added to the set would keep whatever parent reference it
			// already had.
			this._VS4TARInvoiceMBs = new EntitySet<VS4TARInvoiceMB>(new Action<VS4TARInvoiceMB>(this.attach_VS4TARInvoiceMBs), new Action<VS4TARInvoiceMB>(this.detach_VS4TARInvoiceMBs));
		}

		/// <summary>
		/// TIvoNo is the only primary key column. LINQ to SQL uses its value as the row's identity
		/// in the context's cache and to locate the row for updates and deletes. The child
		/// association joins on it as well. A new object starts with it null, so it must be set
		/// before insertion. Once the row is tracked, LINQ to SQL rejects a change to an identity
		/// member when changes are submitted.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoNo", DbType="NVarChar(30) NOT NULL", CanBeNull=false, IsPrimaryKey=true)]
		public string TIvoNo
		{
			get
			{
				return this._TIvoNo;
			}
			set
			{
				// For strings, != compares values ordinally and is case-sensitive. Changing only
				// the letter case, for example from a1 to A1, counts as a change and raises both
				// events, even if the database collation treats the two as equal.
				if ((this._TIvoNo != value))
				{
					// Runs before the assignment so the tracker can capture the old key while the
					// field still holds it. If this call came after the assignment, the tracker
					// would record the new value as the original one.
					this.SendPropertyChanging();
					// Assigns the reference as given, with no trimming or length check. Length is
					// enforced only by the NVarChar(30) column when the row is written.
					this._TIvoNo = value;
					// Raised only after the field holds the new value, so a handler that reads
					// TIvoNo sees the updated key.
					this.SendPropertyChanged("TIvoNo");
				}
			}
		}

		/// <summary>
		/// The lifted != operator on Nullable&lt;byte&gt; treats two nulls as equal and null versus
		/// 0 as different. Clearing a stored 0 to null therefore raises both events, while
		/// assigning null over null does nothing.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoBalanceFlag", DbType="TinyInt")]
		public System.Nullable<byte> TIvoBalanceFlag
		{
			get
			{
				return this._TIvoBalanceFlag;
			}
			set
			{
				// The equality check skips both events when the value is unchanged. Reapplying a
				// whole set of identical values, for example copying a row onto itself, leaves the
				// row unmarked in the change tracker.
				if ((this._TIvoBalanceFlag != value))
				{
					this.SendPropertyChanging();
					this._TIvoBalanceFlag = value;
					this.SendPropertyChanged("TIvoBalanceFlag");
				}
			}
		}

		/// <summary>
		/// SmallInt maps to short. An int can reach this property only through a cast, and an
		/// unchecked cast wraps silently: (short)40000 becomes -25536, which the setter stores
		/// without complaint.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoType", DbType="SmallInt")]
		public System.Nullable<short> TIvoType
		{
			get
			{
				return this._TIvoType;
			}
			set
			{
				if ((this._TIvoType != value))
				{
					this.SendPropertyChanging();
					this._TIvoType = value;
					this.SendPropertyChanged("TIvoType");
				}
			}
		}

		/// <summary>
		/// NVarChar(30) allows at most 30 characters. The setter does no length check, so a longer
		/// string is accepted here and is rejected by SQL Server only when the change is submitted.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTRBKCode", DbType="NVarChar(30)")]
		public string TIvoTRBKCode
		{
			get
			{
				return this._TIvoTRBKCode;
			}
			set
			{
				if ((this._TIvoTRBKCode != value))
				{
					this.SendPropertyChanging();
					this._TIvoTRBKCode = value;
					this.SendPropertyChanged("TIvoTRBKCode");
				}
			}
		}

		/// <summary>
		/// Two strings that differ only in trailing spaces count as different here and raise
		/// events. SQL Server's equality comparison on nvarchar ignores trailing spaces, so the
		/// database may treat such values as the same.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTRCACode", DbType="NVarChar(30)")]
		public string TIvoTRCACode
		{
			get
			{
				return this._TIvoTRCACode;
			}
			set
			{
				if ((this._TIvoTRCACode != value))
				{
					this.SendPropertyChanging();
					this._TIvoTRCACode = value;
					this.SendPropertyChanged("TIvoTRCACode");
				}
			}
		}

		/// <summary>
		/// A new object leaves this nullable short as null, so the insert sends NULL for the column
		/// unless the caller sets a value first.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoMode", DbType="SmallInt")]
		public System.Nullable<short> TIvoMode
		{
			get
			{
				return this._TIvoMode;
			}
			set
			{
				if ((this._TIvoMode != value))
				{
					this.SendPropertyChanging();
					this._TIvoMode = value;
					this.SendPropertyChanged("TIvoMode");
				}
			}
		}

		/// <summary>
		/// DateTime equality looks only at ticks and ignores Kind. A value with the same ticks but
		/// a different Kind counts as equal, so the setter keeps the old value, including its Kind,
		/// and raises nothing.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TIvoDate
		{
			get
			{
				return this._TIvoDate;
			}
			set
			{
				if ((this._TIvoDate != value))
				{
					this.SendPropertyChanging();
					this._TIvoDate = value;
					this.SendPropertyChanged("TIvoDate");
				}
			}
		}

		/// <summary>
		/// SQL datetime stores time in steps of about 3.33 ms. A due date set with a millisecond
		/// part of .001 comes back as .000 after a round trip, and comparing it with the value
		/// originally assigned will show a difference.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoDueDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TIvoDueDate
		{
			get
			{
				return this._TIvoDueDate;
			}
			set
			{
				if ((this._TIvoDueDate != value))
				{
					this.SendPropertyChanging();
					this._TIvoDueDate = value;
					this.SendPropertyChanged("TIvoDueDate");
				}
			}
		}

		/// <summary>
		/// Reading .Value on this nullable short while it holds null throws
		/// InvalidOperationException. Callers that need a number use HasValue or GetValueOrDefault,
		/// which yields 0 for null.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoGLMethod", DbType="SmallInt")]
		public System.Nullable<short> TIvoGLMethod
		{
			get
			{
				return this._TIvoGLMethod;
			}
			set
			{
				if ((this._TIvoGLMethod != value))
				{
					this.SendPropertyChanging();
					this._TIvoGLMethod = value;
					this.SendPropertyChanged("TIvoGLMethod");
				}
			}
		}

		/// <summary>
		/// The getter returns the stored string reference itself. Strings are immutable, so a
		/// caller cannot change the field through the returned value.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTGLTNo", DbType="NVarChar(30)")]
		public string TIvoTGLTNo
		{
			get
			{
				return this._TIvoTGLTNo;
			}
			set
			{
				if ((this._TIvoTGLTNo != value))
				{
					this.SendPropertyChanging();
					this._TIvoTGLTNo = value;
					this.SendPropertyChanged("TIvoTGLTNo");
				}
			}
		}

		/// <summary>
		/// Get and set go straight to the field with no trimming or case folding, so the database
		/// receives exactly the text that was assigned.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTTeTNo", DbType="NVarChar(30)")]
		public string TIvoTTeTNo
		{
			get
			{
				return this._TIvoTTeTNo;
			}
			set
			{
				if ((this._TIvoTTeTNo != value))
				{
					this.SendPropertyChanging();
					this._TIvoTTeTNo = value;
					this.SendPropertyChanged("TIvoTTeTNo");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTaxNo", DbType="NVarChar(30)")]
		public string TIvoTaxNo
		{
			get
			{
				return this._TIvoTaxNo;
			}
			set
			{
				if ((this._TIvoTaxNo != value))
				{
					this.SendPropertyChanging();
					this._TIvoTaxNo = value;
					this.SendPropertyChanged("TIvoTaxNo");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoRefNo", DbType="NVarChar(30)")]
		public string TIvoRefNo
		{
			get
			{
				return this._TIvoRefNo;
			}
			set
			{
				if ((this._TIvoRefNo != value))
				{
					this.SendPropertyChanging();
					this._TIvoRefNo = value;
					this.SendPropertyChanged("TIvoRefNo");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoRefDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TIvoRefDate
		{
			get
			{
				return this._TIvoRefDate;
			}
			set
			{
				if ((this._TIvoRefDate != value))
				{
					this.SendPropertyChanging();
					this._TIvoRefDate = value;
					this.SendPropertyChanged("TIvoRefDate");
				}
			}
		}

		/// <summary>
		/// This reference pair has the same types as TIvoRefNo and TIvoRefDate. Each property
		/// raises its own name, so a handler watching for TIvoRefNo is not told when TIvoRefNo2
		/// changes.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoRefNo2", DbType="NVarChar(30)")]
		public string TIvoRefNo2
		{
			get
			{
				return this._TIvoRefNo2;
			}
			set
			{
				if ((this._TIvoRefNo2 != value))
				{
					this.SendPropertyChanging();
					this._TIvoRefNo2 = value;
					this.SendPropertyChanged("TIvoRefNo2");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoRefDate2", DbType="DateTime")]
		public System.Nullable<System.DateTime> TIvoRefDate2
		{
			get
			{
				return this._TIvoRefDate2;
			}
			set
			{
				if ((this._TIvoRefDate2 != value))
				{
					this.SendPropertyChanging();
					this._TIvoRefDate2 = value;
					this.SendPropertyChanged("TIvoRefDate2");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoPONo", DbType="NVarChar(30)")]
		public string TIvoPONo
		{
			get
			{
				return this._TIvoPONo;
			}
			set
			{
				if ((this._TIvoPONo != value))
				{
					this.SendPropertyChanging();
					this._TIvoPONo = value;
					this.SendPropertyChanged("TIvoPONo");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoSOCode", DbType="NVarChar(30)")]
		public string TIvoSOCode
		{
			get
			{
				return this._TIvoSOCode;
			}
			set
			{
				if ((this._TIvoSOCode != value))
				{
					this.SendPropertyChanging();
					this._TIvoSOCode = value;
					this.SendPropertyChanged("TIvoSOCode");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoJobCode", DbType="NVarChar(30)")]
		public string TIvoJobCode
		{
			get
			{
				return this._TIvoJobCode;
			}
			set
			{
				if ((this._TIvoJobCode != value))
				{
					this.SendPropertyChanging();
					this._TIvoJobCode = value;
					this.SendPropertyChanged("TIvoJobCode");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTJobNo", DbType="NVarChar(30)")]
		public string TIvoTJobNo
		{
			get
			{
				return this._TIvoTJobNo;
			}
			set
			{
				if ((this._TIvoTJobNo != value))
				{
					this.SendPropertyChanging();
					this._TIvoTJobNo = value;
					this.SendPropertyChanged("TIvoTJobNo");
				}
			}
		}

		/// <summary>
		/// A nullable int; comparing null with 0 through the lifted != operator counts as a change,
		/// so a caller that resets null to 0 marks the row as modified.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTJbMLn", DbType="Int")]
		public System.Nullable<int> TIvoTJbMLn
		{
			get
			{
				return this._TIvoTJbMLn;
			}
			set
			{
				if ((this._TIvoTJbMLn != value))
				{
					this.SendPropertyChanging();
					this._TIvoTJbMLn = value;
					this.SendPropertyChanged("TIvoTJbMLn");
				}
			}
		}

		/// <summary>
		/// The column is NOT NULL and mapped with CanBeNull=false, yet the setter accepts null like
		/// any other string. A new object holds null here until the caller assigns a value, and a
		/// null is refused when the row is written.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTPrjCode", DbType="NVarChar(30) NOT NULL", CanBeNull=false)]
		public string TIvoTPrjCode
		{
			get
			{
				return this._TIvoTPrjCode;
			}
			set
			{
				if ((this._TIvoTPrjCode != value))
				{
					this.SendPropertyChanging();
					this._TIvoTPrjCode = value;
					this.SendPropertyChanged("TIvoTPrjCode");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTBraCode", DbType="NVarChar(30)")]
		public string TIvoTBraCode
		{
			get
			{
				return this._TIvoTBraCode;
			}
			set
			{
				if ((this._TIvoTBraCode != value))
				{
					this.SendPropertyChanging();
					this._TIvoTBraCode = value;
					this.SendPropertyChanged("TIvoTBraCode");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTEmpCode", DbType="NVarChar(30)")]
		public string TIvoTEmpCode
		{
			get
			{
				return this._TIvoTEmpCode;
			}
			set
			{
				if ((this._TIvoTEmpCode != value))
				{
					this.SendPropertyChanging();
					this._TIvoTEmpCode = value;
					this.SendPropertyChanged("TIvoTEmpCode");
				}
			}
		}

		/// <summary>
		/// Allows up to 140 characters, the same width as the CreateBy, EditBy, ConfirmBy,
		/// ApproveBy and CancelBy columns.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoSaleName", DbType="NVarChar(140)")]
		public string TIvoSaleName
		{
			get
			{
				return this._TIvoSaleName;
			}
			set
			{
				if ((this._TIvoSaleName != value))
				{
					this.SendPropertyChanging();
					this._TIvoSaleName = value;
					this.SendPropertyChanged("TIvoSaleName");
				}
			}
		}

		/// <summary>
		/// Reassigning the same value, for example one just read from this getter, passes through
		/// without events because the != check finds it equal.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoDeliveryDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TIvoDeliveryDate
		{
			get
			{
				return this._TIvoDeliveryDate;
			}
			set
			{
				if ((this._TIvoDeliveryDate != value))
				{
					this.SendPropertyChanging();
					this._TIvoDeliveryDate = value;
					this.SendPropertyChanged("TIvoDeliveryDate");
				}
			}
		}

		/// <summary>
		/// NVarChar(255) counts UTF-16 code units. A character outside the Basic Multilingual Plane
		/// takes two of them, so such text reaches the limit before 255 visible characters.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoDeliveryTo", DbType="NVarChar(255)")]
		public string TIvoDeliveryTo
		{
			get
			{
				return this._TIvoDeliveryTo;
			}
			set
			{
				if ((this._TIvoDeliveryTo != value))
				{
					this.SendPropertyChanging();
					this._TIvoDeliveryTo = value;
					this.SendPropertyChanged("TIvoDeliveryTo");
				}
			}
		}

		/// <summary>
		/// Another NOT NULL text column with CanBeNull=false. Along with TIvoNo and TIvoTPrjCode,
		/// it must be assigned a non-null string before a new object can be inserted.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTARNCode", DbType="NVarChar(30) NOT NULL", CanBeNull=false)]
		public string TIvoTARNCode
		{
			get
			{
				return this._TIvoTARNCode;
			}
			set
			{
				if ((this._TIvoTARNCode != value))
				{
					this.SendPropertyChanging();
					this._TIvoTARNCode = value;
					this.SendPropertyChanged("TIvoTARNCode");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTARDCode", DbType="NVarChar(30)")]
		public string TIvoTARDCode
		{
			get
			{
				return this._TIvoTARDCode;
			}
			set
			{
				if ((this._TIvoTARDCode != value))
				{
					this.SendPropertyChanging();
					this._TIvoTARDCode = value;
					this.SendPropertyChanged("TIvoTARDCode");
				}
			}
		}

		/// <summary>
		/// Limited to 50 characters, much shorter than the 160-character TIvoContactName that
		/// follows, so copying text from that column into this one can exceed the limit.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoContactNote", DbType="NVarChar(50)")]
		public string TIvoContactNote
		{
			get
			{
				return this._TIvoContactNote;
			}
			set
			{
				if ((this._TIvoContactNote != value))
				{
					this.SendPropertyChanging();
					this._TIvoContactNote = value;
					this.SendPropertyChanged("TIvoContactNote");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoContactName", DbType="NVarChar(160)")]
		public string TIvoContactName
		{
			get
			{
				return this._TIvoContactName;
			}
			set
			{
				if ((this._TIvoContactName != value))
				{
					this.SendPropertyChanging();
					this._TIvoContactName = value;
					this.SendPropertyChanged("TIvoContactName");
				}
			}
		}

		/// <summary>
		/// Up to 200 characters. The getter returns exactly what was stored, with no fallback to
		/// TIvoCustomerName2.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCustomerName", DbType="NVarChar(200)")]
		public string TIvoCustomerName
		{
			get
			{
				return this._TIvoCustomerName;
			}
			set
			{
				if ((this._TIvoCustomerName != value))
				{
					this.SendPropertyChanging();
					this._TIvoCustomerName = value;
					this.SendPropertyChanged("TIvoCustomerName");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCusAddress", DbType="NVarChar(255)")]
		public string TIvoCusAddress
		{
			get
			{
				return this._TIvoCusAddress;
			}
			set
			{
				if ((this._TIvoCusAddress != value))
				{
					this.SendPropertyChanging();
					this._TIvoCusAddress = value;
					this.SendPropertyChanged("TIvoCusAddress");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCustomerName2", DbType="NVarChar(200)")]
		public string TIvoCustomerName2
		{
			get
			{
				return this._TIvoCustomerName2;
			}
			set
			{
				if ((this._TIvoCustomerName2 != value))
				{
					this.SendPropertyChanging();
					this._TIvoCustomerName2 = value;
					this.SendPropertyChanged("TIvoCustomerName2");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCusAddress2", DbType="NVarChar(255)")]
		public string TIvoCusAddress2
		{
			get
			{
				return this._TIvoCusAddress2;
			}
			set
			{
				if ((this._TIvoCusAddress2 != value))
				{
					this.SendPropertyChanging();
					this._TIvoCusAddress2 = value;
					this.SendPropertyChanged("TIvoCusAddress2");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoConsignee", DbType="NVarChar(255)")]
		public string TIvoConsignee
		{
			get
			{
				return this._TIvoConsignee;
			}
			set
			{
				if ((this._TIvoConsignee != value))
				{
					this.SendPropertyChanging();
					this._TIvoConsignee = value;
					this.SendPropertyChanged("TIvoConsignee");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoNotifyParty", DbType="NVarChar(255)")]
		public string TIvoNotifyParty
		{
			get
			{
				return this._TIvoNotifyParty;
			}
			set
			{
				if ((this._TIvoNotifyParty != value))
				{
					this.SendPropertyChanging();
					this._TIvoNotifyParty = value;
					this.SendPropertyChanged("TIvoNotifyParty");
				}
			}
		}

		/// <summary>
		/// Decimal equality ignores scale. Setting 1.00 when 1.0 is held counts as no change, so
		/// the field keeps 1.0 and no event fires.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCostTotal", DbType="Money")]
		public System.Nullable<decimal> TIvoCostTotal
		{
			get
			{
				return this._TIvoCostTotal;
			}
			set
			{
				if ((this._TIvoCostTotal != value))
				{
					this.SendPropertyChanging();
					this._TIvoCostTotal = value;
					this.SendPropertyChanged("TIvoCostTotal");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoPriceChannel", DbType="SmallInt")]
		public System.Nullable<short> TIvoPriceChannel
		{
			get
			{
				return this._TIvoPriceChannel;
			}
			set
			{
				if ((this._TIvoPriceChannel != value))
				{
					this.SendPropertyChanging();
					this._TIvoPriceChannel = value;
					this.SendPropertyChanged("TIvoPriceChannel");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoChannelName", DbType="NVarChar(30)")]
		public string TIvoChannelName
		{
			get
			{
				return this._TIvoChannelName;
			}
			set
			{
				if ((this._TIvoChannelName != value))
				{
					this.SendPropertyChanging();
					this._TIvoChannelName = value;
					this.SendPropertyChanged("TIvoChannelName");
				}
			}
		}

		/// <summary>
		/// Money covers roughly plus or minus 922 trillion with four decimal places. A decimal
		/// outside that range, which the C# type can still hold, is accepted by the setter but
		/// fails on submit.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoDiscountList", DbType="Money")]
		public System.Nullable<decimal> TIvoDiscountList
		{
			get
			{
				return this._TIvoDiscountList;
			}
			set
			{
				if ((this._TIvoDiscountList != value))
				{
					this.SendPropertyChanging();
					this._TIvoDiscountList = value;
					this.SendPropertyChanged("TIvoDiscountList");
				}
			}
		}

		/// <summary>
		/// The totals in this class are stored values only, and nothing here recomputes one from
		/// another. TIvoSubTotal, TIvoDiscountTotal and TIvoNetTotal each keep their last assigned
		/// value until a caller updates them.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoSubTotal", DbType="Money")]
		public System.Nullable<decimal> TIvoSubTotal
		{
			get
			{
				return this._TIvoSubTotal;
			}
			set
			{
				if ((this._TIvoSubTotal != value))
				{
					this.SendPropertyChanging();
					this._TIvoSubTotal = value;
					this.SendPropertyChanged("TIvoSubTotal");
				}
			}
		}

		/// <summary>
		/// A text column next to the money amounts. Changing it raises its own events and leaves
		/// TIvoDiscountTotal untouched.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoDiscountText", DbType="NVarChar(30)")]
		public string TIvoDiscountText
		{
			get
			{
				return this._TIvoDiscountText;
			}
			set
			{
				if ((this._TIvoDiscountText != value))
				{
					this.SendPropertyChanging();
					this._TIvoDiscountText = value;
					this.SendPropertyChanged("TIvoDiscountText");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoDiscountTotal", DbType="Money")]
		public System.Nullable<decimal> TIvoDiscountTotal
		{
			get
			{
				return this._TIvoDiscountTotal;
			}
			set
			{
				if ((this._TIvoDiscountTotal != value))
				{
					this.SendPropertyChanging();
					this._TIvoDiscountTotal = value;
					this.SendPropertyChanged("TIvoDiscountTotal");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoNetTotal", DbType="Money")]
		public System.Nullable<decimal> TIvoNetTotal
		{
			get
			{
				return this._TIvoNetTotal;
			}
			set
			{
				if ((this._TIvoNetTotal != value))
				{
					this.SendPropertyChanging();
					this._TIvoNetTotal = value;
					this.SendPropertyChanged("TIvoNetTotal");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoDepositText", DbType="NVarChar(30)")]
		public string TIvoDepositText
		{
			get
			{
				return this._TIvoDepositText;
			}
			set
			{
				if ((this._TIvoDepositText != value))
				{
					this.SendPropertyChanging();
					this._TIvoDepositText = value;
					this.SendPropertyChanged("TIvoDepositText");
				}
			}
		}

		/// <summary>
		/// Setting the deposit changes only this field. TIvoTotal and the later totals keep their
		/// values until they are assigned separately.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoDeposit", DbType="Money")]
		public System.Nullable<decimal> TIvoDeposit
		{
			get
			{
				return this._TIvoDeposit;
			}
			set
			{
				if ((this._TIvoDeposit != value))
				{
					this.SendPropertyChanging();
					this._TIvoDeposit = value;
					this.SendPropertyChanged("TIvoDeposit");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTotal", DbType="Money")]
		public System.Nullable<decimal> TIvoTotal
		{
			get
			{
				return this._TIvoTotal;
			}
			set
			{
				if ((this._TIvoTotal != value))
				{
					this.SendPropertyChanging();
					this._TIvoTotal = value;
					this.SendPropertyChanged("TIvoTotal");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTotalFOB", DbType="Money")]
		public System.Nullable<decimal> TIvoTotalFOB
		{
			get
			{
				return this._TIvoTotalFOB;
			}
			set
			{
				if ((this._TIvoTotalFOB != value))
				{
					this.SendPropertyChanging();
					this._TIvoTotalFOB = value;
					this.SendPropertyChanged("TIvoTotalFOB");
				}
			}
		}

		/// <summary>
		/// NVarChar(5) is among the narrowest text columns here, so a six-character string passes
		/// the setter but fails when written.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTCurCode", DbType="NVarChar(5)")]
		public string TIvoTCurCode
		{
			get
			{
				return this._TIvoTCurCode;
			}
			set
			{
				if ((this._TIvoTCurCode != value))
				{
					this.SendPropertyChanging();
					this._TIvoTCurCode = value;
					this.SendPropertyChanged("TIvoTCurCode");
				}
			}
		}

		/// <summary>
		/// double.NaN never equals itself. Assigning NaN when the field already holds NaN still
		/// passes the != check and raises both events every time.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoExchangeRate", DbType="Float")]
		public System.Nullable<double> TIvoExchangeRate
		{
			get
			{
				return this._TIvoExchangeRate;
			}
			set
			{
				if ((this._TIvoExchangeRate != value))
				{
					this.SendPropertyChanging();
					this._TIvoExchangeRate = value;
					this.SendPropertyChanged("TIvoExchangeRate");
				}
			}
		}

		/// <summary>
		/// Stored as its own Money column and not derived here from TIvoTotal and TIvoExchangeRate.
		/// Multiplying a decimal by a double does not compile in C#, so a caller computing it must
		/// convert one operand explicitly.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTotalInRate", DbType="Money")]
		public System.Nullable<decimal> TIvoTotalInRate
		{
			get
			{
				return this._TIvoTotalInRate;
			}
			set
			{
				if ((this._TIvoTotalInRate != value))
				{
					this.SendPropertyChanging();
					this._TIvoTotalInRate = value;
					this.SendPropertyChanged("TIvoTotalInRate");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoVATType", DbType="SmallInt")]
		public System.Nullable<short> TIvoVATType
		{
			get
			{
				return this._TIvoVATType;
			}
			set
			{
				if ((this._TIvoVATType != value))
				{
					this.SendPropertyChanging();
					this._TIvoVATType = value;
					this.SendPropertyChanged("TIvoVATType");
				}
			}
		}

		/// <summary>
		/// Real maps to float, which carries about seven significant digits. Assigning 7.0000001f
		/// when 7f is stored rounds to the same float, so the setter sees no change and raises
		/// nothing.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoVATRate", DbType="Real")]
		public System.Nullable<float> TIvoVATRate
		{
			get
			{
				return this._TIvoVATRate;
			}
			set
			{
				if ((this._TIvoVATRate != value))
				{
					this.SendPropertyChanging();
					this._TIvoVATRate = value;
					this.SendPropertyChanged("TIvoVATRate");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTaxBase", DbType="Money")]
		public System.Nullable<decimal> TIvoTaxBase
		{
			get
			{
				return this._TIvoTaxBase;
			}
			set
			{
				if ((this._TIvoTaxBase != value))
				{
					this.SendPropertyChanging();
					this._TIvoTaxBase = value;
					this.SendPropertyChanged("TIvoTaxBase");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoVATTotal", DbType="Money")]
		public System.Nullable<decimal> TIvoVATTotal
		{
			get
			{
				return this._TIvoVATTotal;
			}
			set
			{
				if ((this._TIvoVATTotal != value))
				{
					this.SendPropertyChanging();
					this._TIvoVATTotal = value;
					this.SendPropertyChanged("TIvoVATTotal");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoGrandTotal", DbType="Money")]
		public System.Nullable<decimal> TIvoGrandTotal
		{
			get
			{
				return this._TIvoGrandTotal;
			}
			set
			{
				if ((this._TIvoGrandTotal != value))
				{
					this.SendPropertyChanging();
					this._TIvoGrandTotal = value;
					this.SendPropertyChanged("TIvoGrandTotal");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoNOTAXTotal", DbType="Money")]
		public System.Nullable<decimal> TIvoNOTAXTotal
		{
			get
			{
				return this._TIvoNOTAXTotal;
			}
			set
			{
				if ((this._TIvoNOTAXTotal != value))
				{
					this.SendPropertyChanging();
					this._TIvoNOTAXTotal = value;
					this.SendPropertyChanged("TIvoNOTAXTotal");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoWTaxBase", DbType="Money")]
		public System.Nullable<decimal> TIvoWTaxBase
		{
			get
			{
				return this._TIvoWTaxBase;
			}
			set
			{
				if ((this._TIvoWTaxBase != value))
				{
					this.SendPropertyChanging();
					this._TIvoWTaxBase = value;
					this.SendPropertyChanged("TIvoWTaxBase");
				}
			}
		}

		/// <summary>
		/// Another float rate. Converting it to decimal keeps about seven significant digits, so
		/// (decimal)0.07f gives 0.07 rather than the longer binary expansion.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoWTaxRate", DbType="Real")]
		public System.Nullable<float> TIvoWTaxRate
		{
			get
			{
				return this._TIvoWTaxRate;
			}
			set
			{
				if ((this._TIvoWTaxRate != value))
				{
					this.SendPropertyChanging();
					this._TIvoWTaxRate = value;
					this.SendPropertyChanged("TIvoWTaxRate");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoWTaxTotal", DbType="Money")]
		public System.Nullable<decimal> TIvoWTaxTotal
		{
			get
			{
				return this._TIvoWTaxTotal;
			}
			set
			{
				if ((this._TIvoWTaxTotal != value))
				{
					this.SendPropertyChanging();
					this._TIvoWTaxTotal = value;
					this.SendPropertyChanged("TIvoWTaxTotal");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoNetPayment", DbType="Money")]
		public System.Nullable<decimal> TIvoNetPayment
		{
			get
			{
				return this._TIvoNetPayment;
			}
			set
			{
				if ((this._TIvoNetPayment != value))
				{
					this.SendPropertyChanging();
					this._TIvoNetPayment = value;
					this.SendPropertyChanged("TIvoNetPayment");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoBaseArrears", DbType="Money")]
		public System.Nullable<decimal> TIvoBaseArrears
		{
			get
			{
				return this._TIvoBaseArrears;
			}
			set
			{
				if ((this._TIvoBaseArrears != value))
				{
					this.SendPropertyChanging();
					this._TIvoBaseArrears = value;
					this.SendPropertyChanged("TIvoBaseArrears");
				}
			}
		}

		/// <summary>
		/// One of several Money balance fields. Nothing in the class ties TIvoArrears to
		/// TIvoBaseArrears or TIvoNetPayment; each changes only through its own setter.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoArrears", DbType="Money")]
		public System.Nullable<decimal> TIvoArrears
		{
			get
			{
				return this._TIvoArrears;
			}
			set
			{
				if ((this._TIvoArrears != value))
				{
					this.SendPropertyChanging();
					this._TIvoArrears = value;
					this.SendPropertyChanged("TIvoArrears");
				}
			}
		}

		/// <summary>
		/// As a nullable decimal, this field can hold null, zero or a negative amount. The setter
		/// accepts any of them, and Money stores negatives within its range.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoAdjustTotal", DbType="Money")]
		public System.Nullable<decimal> TIvoAdjustTotal
		{
			get
			{
				return this._TIvoAdjustTotal;
			}
			set
			{
				if ((this._TIvoAdjustTotal != value))
				{
					this.SendPropertyChanging();
					this._TIvoAdjustTotal = value;
					this.SendPropertyChanged("TIvoAdjustTotal");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoBaseAvailable", DbType="Money")]
		public System.Nullable<decimal> TIvoBaseAvailable
		{
			get
			{
				return this._TIvoBaseAvailable;
			}
			set
			{
				if ((this._TIvoBaseAvailable != value))
				{
					this.SendPropertyChanging();
					this._TIvoBaseAvailable = value;
					this.SendPropertyChanged("TIvoBaseAvailable");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoAvailable", DbType="Money")]
		public System.Nullable<decimal> TIvoAvailable
		{
			get
			{
				return this._TIvoAvailable;
			}
			set
			{
				if ((this._TIvoAvailable != value))
				{
					this.SendPropertyChanging();
					this._TIvoAvailable = value;
					this.SendPropertyChanged("TIvoAvailable");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoRewardTotal", DbType="Money")]
		public System.Nullable<decimal> TIvoRewardTotal
		{
			get
			{
				return this._TIvoRewardTotal;
			}
			set
			{
				if ((this._TIvoRewardTotal != value))
				{
					this.SendPropertyChanging();
					this._TIvoRewardTotal = value;
					this.SendPropertyChanged("TIvoRewardTotal");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoPremiumTotal", DbType="Money")]
		public System.Nullable<decimal> TIvoPremiumTotal
		{
			get
			{
				return this._TIvoPremiumTotal;
			}
			set
			{
				if ((this._TIvoPremiumTotal != value))
				{
					this.SendPropertyChanging();
					this._TIvoPremiumTotal = value;
					this.SendPropertyChanged("TIvoPremiumTotal");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCommissionBase", DbType="Money")]
		public System.Nullable<decimal> TIvoCommissionBase
		{
			get
			{
				return this._TIvoCommissionBase;
			}
			set
			{
				if ((this._TIvoCommissionBase != value))
				{
					this.SendPropertyChanging();
					this._TIvoCommissionBase = value;
					this.SendPropertyChanged("TIvoCommissionBase");
				}
			}
		}

		/// <summary>
		/// The value is assigned as text with no parsing, so a string such as 5% or an empty value
		/// is stored unchanged.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCommissionRate", DbType="NVarChar(30)")]
		public string TIvoCommissionRate
		{
			get
			{
				return this._TIvoCommissionRate;
			}
			set
			{
				if ((this._TIvoCommissionRate != value))
				{
					this.SendPropertyChanging();
					this._TIvoCommissionRate = value;
					this.SendPropertyChanged("TIvoCommissionRate");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCommission", DbType="Money")]
		public System.Nullable<decimal> TIvoCommission
		{
			get
			{
				return this._TIvoCommission;
			}
			set
			{
				if ((this._TIvoCommission != value))
				{
					this.SendPropertyChanging();
					this._TIvoCommission = value;
					this.SendPropertyChanged("TIvoCommission");
				}
			}
		}

		/// <summary>
		/// NVarChar(3) is the narrowest text limit in the class, shared with TIvoIncoType below.
		/// Anything longer than three characters fails when the row is written.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoBaseIncoType", DbType="NVarChar(3)")]
		public string TIvoBaseIncoType
		{
			get
			{
				return this._TIvoBaseIncoType;
			}
			set
			{
				if ((this._TIvoBaseIncoType != value))
				{
					this.SendPropertyChanging();
					this._TIvoBaseIncoType = value;
					this.SendPropertyChanged("TIvoBaseIncoType");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoIncoType", DbType="NVarChar(3)")]
		public string TIvoIncoType
		{
			get
			{
				return this._TIvoIncoType;
			}
			set
			{
				if ((this._TIvoIncoType != value))
				{
					this.SendPropertyChanging();
					this._TIvoIncoType = value;
					this.SendPropertyChanged("TIvoIncoType");
				}
			}
		}

		/// <summary>
		/// Allows 50 characters, while TIvoIncoType above allows only 3, so the two columns cannot
		/// swap values freely.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoIncoTerms", DbType="NVarChar(50)")]
		public string TIvoIncoTerms
		{
			get
			{
				return this._TIvoIncoTerms;
			}
			set
			{
				if ((this._TIvoIncoTerms != value))
				{
					this.SendPropertyChanging();
					this._TIvoIncoTerms = value;
					this.SendPropertyChanged("TIvoIncoTerms");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoOtherFee", DbType="Money")]
		public System.Nullable<decimal> TIvoOtherFee
		{
			get
			{
				return this._TIvoOtherFee;
			}
			set
			{
				if ((this._TIvoOtherFee != value))
				{
					this.SendPropertyChanging();
					this._TIvoOtherFee = value;
					this.SendPropertyChanged("TIvoOtherFee");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTransportFee", DbType="Money")]
		public System.Nullable<decimal> TIvoTransportFee
		{
			get
			{
				return this._TIvoTransportFee;
			}
			set
			{
				if ((this._TIvoTransportFee != value))
				{
					this.SendPropertyChanging();
					this._TIvoTransportFee = value;
					this.SendPropertyChanged("TIvoTransportFee");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoHandlingFee", DbType="Money")]
		public System.Nullable<decimal> TIvoHandlingFee
		{
			get
			{
				return this._TIvoHandlingFee;
			}
			set
			{
				if ((this._TIvoHandlingFee != value))
				{
					this.SendPropertyChanging();
					this._TIvoHandlingFee = value;
					this.SendPropertyChanged("TIvoHandlingFee");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoFreightFee", DbType="Money")]
		public System.Nullable<decimal> TIvoFreightFee
		{
			get
			{
				return this._TIvoFreightFee;
			}
			set
			{
				if ((this._TIvoFreightFee != value))
				{
					this.SendPropertyChanging();
					this._TIvoFreightFee = value;
					this.SendPropertyChanged("TIvoFreightFee");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoInsurance", DbType="Money")]
		public System.Nullable<decimal> TIvoInsurance
		{
			get
			{
				return this._TIvoInsurance;
			}
			set
			{
				if ((this._TIvoInsurance != value))
				{
					this.SendPropertyChanging();
					this._TIvoInsurance = value;
					this.SendPropertyChanged("TIvoInsurance");
				}
			}
		}

		/// <summary>
		/// Assigning a decimal here goes through the same Money rounding as the fee columns around
		/// it, keeping four decimal places.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTransportDesc", DbType="Money")]
		public System.Nullable<decimal> TIvoTransportDesc
		{
			get
			{
				return this._TIvoTransportDesc;
			}
			set
			{
				if ((this._TIvoTransportDesc != value))
				{
					this.SendPropertyChanging();
					this._TIvoTransportDesc = value;
					this.SendPropertyChanged("TIvoTransportDesc");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoDuty", DbType="Money")]
		public System.Nullable<decimal> TIvoDuty
		{
			get
			{
				return this._TIvoDuty;
			}
			set
			{
				if ((this._TIvoDuty != value))
				{
					this.SendPropertyChanging();
					this._TIvoDuty = value;
					this.SendPropertyChanged("TIvoDuty");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoShipBy", DbType="NVarChar(255)")]
		public string TIvoShipBy
		{
			get
			{
				return this._TIvoShipBy;
			}
			set
			{
				if ((this._TIvoShipBy != value))
				{
					this.SendPropertyChanging();
					this._TIvoShipBy = value;
					this.SendPropertyChanged("TIvoShipBy");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCountryOrigin", DbType="NVarChar(50)")]
		public string TIvoCountryOrigin
		{
			get
			{
				return this._TIvoCountryOrigin;
			}
			set
			{
				if ((this._TIvoCountryOrigin != value))
				{
					this.SendPropertyChanging();
					this._TIvoCountryOrigin = value;
					this.SendPropertyChanged("TIvoCountryOrigin");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoDestination", DbType="NVarChar(255)")]
		public string TIvoDestination
		{
			get
			{
				return this._TIvoDestination;
			}
			set
			{
				if ((this._TIvoDestination != value))
				{
					this.SendPropertyChanging();
					this._TIvoDestination = value;
					this.SendPropertyChanged("TIvoDestination");
				}
			}
		}

		/// <summary>
		/// Text up to 100 characters, followed by TIvoConditionDay; the two are independent
		/// properties with separate change events.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCondition", DbType="NVarChar(100)")]
		public string TIvoCondition
		{
			get
			{
				return this._TIvoCondition;
			}
			set
			{
				if ((this._TIvoCondition != value))
				{
					this.SendPropertyChanging();
					this._TIvoCondition = value;
					this.SendPropertyChanged("TIvoCondition");
				}
			}
		}

		/// <summary>
		/// A nullable short. A day count computed as an int, such as a TimeSpan's Days, needs an
		/// explicit cast to fit here, and an unchecked cast wraps silently above 32767.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoConditionDay", DbType="SmallInt")]
		public System.Nullable<short> TIvoConditionDay
		{
			get
			{
				return this._TIvoConditionDay;
			}
			set
			{
				if ((this._TIvoConditionDay != value))
				{
					this.SendPropertyChanging();
					this._TIvoConditionDay = value;
					this.SendPropertyChanged("TIvoConditionDay");
				}
			}
		}

		/// <summary>
		/// A float between two day counts. Because its DbType is Real, precision beyond about seven
		/// digits is lost before the value reaches the database.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCondition1", DbType="Real")]
		public System.Nullable<float> TIvoCondition1
		{
			get
			{
				return this._TIvoCondition1;
			}
			set
			{
				if ((this._TIvoCondition1 != value))
				{
					this.SendPropertyChanging();
					this._TIvoCondition1 = value;
					this.SendPropertyChanged("TIvoCondition1");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoConditionDay1", DbType="SmallInt")]
		public System.Nullable<short> TIvoConditionDay1
		{
			get
			{
				return this._TIvoConditionDay1;
			}
			set
			{
				if ((this._TIvoConditionDay1 != value))
				{
					this.SendPropertyChanging();
					this._TIvoConditionDay1 = value;
					this.SendPropertyChanged("TIvoConditionDay1");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoPaymentNote", DbType="NVarChar(200)")]
		public string TIvoPaymentNote
		{
			get
			{
				return this._TIvoPaymentNote;
			}
			set
			{
				if ((this._TIvoPaymentNote != value))
				{
					this.SendPropertyChanging();
					this._TIvoPaymentNote = value;
					this.SendPropertyChanged("TIvoPaymentNote");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoStatementNote", DbType="NVarChar(200)")]
		public string TIvoStatementNote
		{
			get
			{
				return this._TIvoStatementNote;
			}
			set
			{
				if ((this._TIvoStatementNote != value))
				{
					this.SendPropertyChanging();
					this._TIvoStatementNote = value;
					this.SendPropertyChanged("TIvoStatementNote");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTShpCode", DbType="NVarChar(30)")]
		public string TIvoTShpCode
		{
			get
			{
				return this._TIvoTShpCode;
			}
			set
			{
				if ((this._TIvoTShpCode != value))
				{
					this.SendPropertyChanging();
					this._TIvoTShpCode = value;
					this.SendPropertyChanged("TIvoTShpCode");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoDeliveryNote", DbType="NVarChar(200)")]
		public string TIvoDeliveryNote
		{
			get
			{
				return this._TIvoDeliveryNote;
			}
			set
			{
				if ((this._TIvoDeliveryNote != value))
				{
					this.SendPropertyChanging();
					this._TIvoDeliveryNote = value;
					this.SendPropertyChanged("TIvoDeliveryNote");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoPackingNote", DbType="NVarChar(200)")]
		public string TIvoPackingNote
		{
			get
			{
				return this._TIvoPackingNote;
			}
			set
			{
				if ((this._TIvoPackingNote != value))
				{
					this.SendPropertyChanging();
					this._TIvoPackingNote = value;
					this.SendPropertyChanged("TIvoPackingNote");
				}
			}
		}

		/// <summary>
		/// The six custom text columns do not share one size. Custom1, Custom4 and Custom5 allow
		/// 255 characters, while Custom2, Custom3 and Custom6 allow 30, so moving text between them
		/// can overflow the shorter ones.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCustom1", DbType="NVarChar(255)")]
		public string TIvoCustom1
		{
			get
			{
				return this._TIvoCustom1;
			}
			set
			{
				if ((this._TIvoCustom1 != value))
				{
					this.SendPropertyChanging();
					this._TIvoCustom1 = value;
					this.SendPropertyChanged("TIvoCustom1");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCustom2", DbType="NVarChar(30)")]
		public string TIvoCustom2
		{
			get
			{
				return this._TIvoCustom2;
			}
			set
			{
				if ((this._TIvoCustom2 != value))
				{
					this.SendPropertyChanging();
					this._TIvoCustom2 = value;
					this.SendPropertyChanged("TIvoCustom2");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCustom3", DbType="NVarChar(30)")]
		public string TIvoCustom3
		{
			get
			{
				return this._TIvoCustom3;
			}
			set
			{
				if ((this._TIvoCustom3 != value))
				{
					this.SendPropertyChanging();
					this._TIvoCustom3 = value;
					this.SendPropertyChanged("TIvoCustom3");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCustom4", DbType="NVarChar(255)")]
		public string TIvoCustom4
		{
			get
			{
				return this._TIvoCustom4;
			}
			set
			{
				if ((this._TIvoCustom4 != value))
				{
					this.SendPropertyChanging();
					this._TIvoCustom4 = value;
					this.SendPropertyChanged("TIvoCustom4");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCustom5", DbType="NVarChar(255)")]
		public string TIvoCustom5
		{
			get
			{
				return this._TIvoCustom5;
			}
			set
			{
				if ((this._TIvoCustom5 != value))
				{
					this.SendPropertyChanging();
					this._TIvoCustom5 = value;
					this.SendPropertyChanged("TIvoCustom5");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCustom6", DbType="NVarChar(30)")]
		public string TIvoCustom6
		{
			get
			{
				return this._TIvoCustom6;
			}
			set
			{
				if ((this._TIvoCustom6 != value))
				{
					this.SendPropertyChanging();
					this._TIvoCustom6 = value;
					this.SendPropertyChanged("TIvoCustom6");
				}
			}
		}

		/// <summary>
		/// NVarChar(10) is one of the shortest text columns, so a longer label passes the setter
		/// but fails on submit.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCartonName", DbType="NVarChar(10)")]
		public string TIvoCartonName
		{
			get
			{
				return this._TIvoCartonName;
			}
			set
			{
				if ((this._TIvoCartonName != value))
				{
					this.SendPropertyChanging();
					this._TIvoCartonName = value;
					this.SendPropertyChanged("TIvoCartonName");
				}
			}
		}

		/// <summary>
		/// Held as a Float column, so fractional values such as 2.5 are accepted even where a whole
		/// count might be expected.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTotalCarton", DbType="Float")]
		public System.Nullable<double> TIvoTotalCarton
		{
			get
			{
				return this._TIvoTotalCarton;
			}
			set
			{
				if ((this._TIvoTotalCarton != value))
				{
					this.SendPropertyChanging();
					this._TIvoTotalCarton = value;
					this.SendPropertyChanged("TIvoTotalCarton");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTotalNW", DbType="Float")]
		public System.Nullable<double> TIvoTotalNW
		{
			get
			{
				return this._TIvoTotalNW;
			}
			set
			{
				if ((this._TIvoTotalNW != value))
				{
					this.SendPropertyChanging();
					this._TIvoTotalNW = value;
					this.SendPropertyChanged("TIvoTotalNW");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTotalGW", DbType="Float")]
		public System.Nullable<double> TIvoTotalGW
		{
			get
			{
				return this._TIvoTotalGW;
			}
			set
			{
				if ((this._TIvoTotalGW != value))
				{
					this.SendPropertyChanging();
					this._TIvoTotalGW = value;
					this.SendPropertyChanged("TIvoTotalGW");
				}
			}
		}

		/// <summary>
		/// A nullable short; a negative number is as acceptable to the setter as a positive one,
		/// because no range check exists here.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoDayAvailable", DbType="SmallInt")]
		public System.Nullable<short> TIvoDayAvailable
		{
			get
			{
				return this._TIvoDayAvailable;
			}
			set
			{
				if ((this._TIvoDayAvailable != value))
				{
					this.SendPropertyChanging();
					this._TIvoDayAvailable = value;
					this.SendPropertyChanged("TIvoDayAvailable");
				}
			}
		}

		/// <summary>
		/// NVarChar(1000) is the widest text column in the class.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoDescription", DbType="NVarChar(1000)")]
		public string TIvoDescription
		{
			get
			{
				return this._TIvoDescription;
			}
			set
			{
				if ((this._TIvoDescription != value))
				{
					this.SendPropertyChanging();
					this._TIvoDescription = value;
					this.SendPropertyChanged("TIvoDescription");
				}
			}
		}

		/// <summary>
		/// This code column allows 50 characters, wider than the 30 used by most other code columns
		/// here, so a value copied from this one into those may not fit.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTSOTCode", DbType="NVarChar(50)")]
		public string TIvoTSOTCode
		{
			get
			{
				return this._TIvoTSOTCode;
			}
			set
			{
				if ((this._TIvoTSOTCode != value))
				{
					this.SendPropertyChanging();
					this._TIvoTSOTCode = value;
					this.SendPropertyChanged("TIvoTSOTCode");
				}
			}
		}

		/// <summary>
		/// Status columns are bare nullable shorts. No constants or checks limit them, so any
		/// SmallInt value, or null, is stored as assigned.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoDeliveryStatus", DbType="SmallInt")]
		public System.Nullable<short> TIvoDeliveryStatus
		{
			get
			{
				return this._TIvoDeliveryStatus;
			}
			set
			{
				if ((this._TIvoDeliveryStatus != value))
				{
					this.SendPropertyChanging();
					this._TIvoDeliveryStatus = value;
					this.SendPropertyChanged("TIvoDeliveryStatus");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoBillStatus", DbType="SmallInt")]
		public System.Nullable<short> TIvoBillStatus
		{
			get
			{
				return this._TIvoBillStatus;
			}
			set
			{
				if ((this._TIvoBillStatus != value))
				{
					this.SendPropertyChanging();
					this._TIvoBillStatus = value;
					this.SendPropertyChanged("TIvoBillStatus");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCardFlag", DbType="SmallInt")]
		public System.Nullable<short> TIvoCardFlag
		{
			get
			{
				return this._TIvoCardFlag;
			}
			set
			{
				if ((this._TIvoCardFlag != value))
				{
					this.SendPropertyChanging();
					this._TIvoCardFlag = value;
					this.SendPropertyChanged("TIvoCardFlag");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTaxFlag", DbType="SmallInt")]
		public System.Nullable<short> TIvoTaxFlag
		{
			get
			{
				return this._TIvoTaxFlag;
			}
			set
			{
				if ((this._TIvoTaxFlag != value))
				{
					this.SendPropertyChanging();
					this._TIvoTaxFlag = value;
					this.SendPropertyChanged("TIvoTaxFlag");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCreateCode", DbType="NVarChar(30)")]
		public string TIvoCreateCode
		{
			get
			{
				return this._TIvoCreateCode;
			}
			set
			{
				if ((this._TIvoCreateCode != value))
				{
					this.SendPropertyChanging();
					this._TIvoCreateCode = value;
					this.SendPropertyChanged("TIvoCreateCode");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCreateBy", DbType="NVarChar(140)")]
		public string TIvoCreateBy
		{
			get
			{
				return this._TIvoCreateBy;
			}
			set
			{
				if ((this._TIvoCreateBy != value))
				{
					this.SendPropertyChanging();
					this._TIvoCreateBy = value;
					this.SendPropertyChanged("TIvoCreateBy");
				}
			}
		}

		/// <summary>
		/// Nothing in the class stamps this date. It stays null on a new object unless the caller
		/// sets it.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCreateDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TIvoCreateDate
		{
			get
			{
				return this._TIvoCreateDate;
			}
			set
			{
				if ((this._TIvoCreateDate != value))
				{
					this.SendPropertyChanging();
					this._TIvoCreateDate = value;
					this.SendPropertyChanged("TIvoCreateDate");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoEditCode", DbType="NVarChar(30)")]
		public string TIvoEditCode
		{
			get
			{
				return this._TIvoEditCode;
			}
			set
			{
				if ((this._TIvoEditCode != value))
				{
					this.SendPropertyChanging();
					this._TIvoEditCode = value;
					this.SendPropertyChanged("TIvoEditCode");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoEditBy", DbType="NVarChar(140)")]
		public string TIvoEditBy
		{
			get
			{
				return this._TIvoEditBy;
			}
			set
			{
				if ((this._TIvoEditBy != value))
				{
					this.SendPropertyChanging();
					this._TIvoEditBy = value;
					this.SendPropertyChanged("TIvoEditBy");
				}
			}
		}

		/// <summary>
		/// The class never updates the edit fields by itself. A setter call on another column
		/// leaves TIvoEditDate unchanged.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoEditDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TIvoEditDate
		{
			get
			{
				return this._TIvoEditDate;
			}
			set
			{
				if ((this._TIvoEditDate != value))
				{
					this.SendPropertyChanging();
					this._TIvoEditDate = value;
					this.SendPropertyChanged("TIvoEditDate");
				}
			}
		}

		/// <summary>
		/// TIvoConfirmStatus, TIvoConfirmBy and TIvoConfirmDate are set one at a time. Setting all
		/// three fires three PropertyChanging and three PropertyChanged events, in assignment
		/// order.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoConfirmStatus", DbType="SmallInt")]
		public System.Nullable<short> TIvoConfirmStatus
		{
			get
			{
				return this._TIvoConfirmStatus;
			}
			set
			{
				if ((this._TIvoConfirmStatus != value))
				{
					this.SendPropertyChanging();
					this._TIvoConfirmStatus = value;
					this.SendPropertyChanged("TIvoConfirmStatus");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoConfirmBy", DbType="NVarChar(140)")]
		public string TIvoConfirmBy
		{
			get
			{
				return this._TIvoConfirmBy;
			}
			set
			{
				if ((this._TIvoConfirmBy != value))
				{
					this.SendPropertyChanging();
					this._TIvoConfirmBy = value;
					this.SendPropertyChanged("TIvoConfirmBy");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoConfirmDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TIvoConfirmDate
		{
			get
			{
				return this._TIvoConfirmDate;
			}
			set
			{
				if ((this._TIvoConfirmDate != value))
				{
					this.SendPropertyChanging();
					this._TIvoConfirmDate = value;
					this.SendPropertyChanged("TIvoConfirmDate");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoApproveStatus", DbType="SmallInt")]
		public System.Nullable<short> TIvoApproveStatus
		{
			get
			{
				return this._TIvoApproveStatus;
			}
			set
			{
				if ((this._TIvoApproveStatus != value))
				{
					this.SendPropertyChanging();
					this._TIvoApproveStatus = value;
					this.SendPropertyChanged("TIvoApproveStatus");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoApproveBy", DbType="NVarChar(140)")]
		public string TIvoApproveBy
		{
			get
			{
				return this._TIvoApproveBy;
			}
			set
			{
				if ((this._TIvoApproveBy != value))
				{
					this.SendPropertyChanging();
					this._TIvoApproveBy = value;
					this.SendPropertyChanged("TIvoApproveBy");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoApproveDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TIvoApproveDate
		{
			get
			{
				return this._TIvoApproveDate;
			}
			set
			{
				if ((this._TIvoApproveDate != value))
				{
					this.SendPropertyChanging();
					this._TIvoApproveDate = value;
					this.SendPropertyChanged("TIvoApproveDate");
				}
			}
		}

		/// <summary>
		/// Allows up to 80 characters, matching TIvoCancelNote.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoApproveNote", DbType="NVarChar(80)")]
		public string TIvoApproveNote
		{
			get
			{
				return this._TIvoApproveNote;
			}
			set
			{
				if ((this._TIvoApproveNote != value))
				{
					this.SendPropertyChanging();
					this._TIvoApproveNote = value;
					this.SendPropertyChanged("TIvoApproveNote");
				}
			}
		}

		/// <summary>
		/// A short counter. Incrementing it as (short)(TIvoRevision + 1) at 32767 gives -32768 in
		/// unchecked code. If TIvoRevision is null, the sum is null as well, so the property stays
		/// null.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoRevision", DbType="SmallInt")]
		public System.Nullable<short> TIvoRevision
		{
			get
			{
				return this._TIvoRevision;
			}
			set
			{
				if ((this._TIvoRevision != value))
				{
					this.SendPropertyChanging();
					this._TIvoRevision = value;
					this.SendPropertyChanged("TIvoRevision");
				}
			}
		}

		/// <summary>
		/// No rule here ties the cancel fields together. Setting TIvoCancelStatus leaves
		/// TIvoCancelNo, TIvoCancelBy and TIvoCancelDate as they were.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCancelStatus", DbType="SmallInt")]
		public System.Nullable<short> TIvoCancelStatus
		{
			get
			{
				return this._TIvoCancelStatus;
			}
			set
			{
				if ((this._TIvoCancelStatus != value))
				{
					this.SendPropertyChanging();
					this._TIvoCancelStatus = value;
					this.SendPropertyChanged("TIvoCancelStatus");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCancelNo", DbType="NVarChar(30)")]
		public string TIvoCancelNo
		{
			get
			{
				return this._TIvoCancelNo;
			}
			set
			{
				if ((this._TIvoCancelNo != value))
				{
					this.SendPropertyChanging();
					this._TIvoCancelNo = value;
					this.SendPropertyChanged("TIvoCancelNo");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCancelBy", DbType="NVarChar(140)")]
		public string TIvoCancelBy
		{
			get
			{
				return this._TIvoCancelBy;
			}
			set
			{
				if ((this._TIvoCancelBy != value))
				{
					this.SendPropertyChanging();
					this._TIvoCancelBy = value;
					this.SendPropertyChanged("TIvoCancelBy");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCancelDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TIvoCancelDate
		{
			get
			{
				return this._TIvoCancelDate;
			}
			set
			{
				if ((this._TIvoCancelDate != value))
				{
					this.SendPropertyChanging();
					this._TIvoCancelDate = value;
					this.SendPropertyChanged("TIvoCancelDate");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCancelNote", DbType="NVarChar(80)")]
		public string TIvoCancelNote
		{
			get
			{
				return this._TIvoCancelNote;
			}
			set
			{
				if ((this._TIvoCancelNote != value))
				{
					this.SendPropertyChanging();
					this._TIvoCancelNote = value;
					this.SendPropertyChanged("TIvoCancelNote");
				}
			}
		}

		/// <summary>
		/// TIvoFlag1 and TIvoFlag2 are nullable shorts with no fixed set of values enforced here.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoFlag1", DbType="SmallInt")]
		public System.Nullable<short> TIvoFlag1
		{
			get
			{
				return this._TIvoFlag1;
			}
			set
			{
				if ((this._TIvoFlag1 != value))
				{
					this.SendPropertyChanging();
					this._TIvoFlag1 = value;
					this.SendPropertyChanged("TIvoFlag1");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoFlag2", DbType="SmallInt")]
		public System.Nullable<short> TIvoFlag2
		{
			get
			{
				return this._TIvoFlag2;
			}
			set
			{
				if ((this._TIvoFlag2 != value))
				{
					this.SendPropertyChanging();
					this._TIvoFlag2 = value;
					this.SendPropertyChanged("TIvoFlag2");
				}
			}
		}

		/// <summary>
		/// Although it is named like the flags above, its DbType is DateTime. Its setter therefore
		/// compares by ticks, and the SQL datetime range limits apply.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoFlag3", DbType="DateTime")]
		public System.Nullable<System.DateTime> TIvoFlag3
		{
			get
			{
				return this._TIvoFlag3;
			}
			set
			{
				if ((this._TIvoFlag3 != value))
				{
					this.SendPropertyChanging();
					this._TIvoFlag3 = value;
					this.SendPropertyChanged("TIvoFlag3");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTRouCode", DbType="NVarChar(30)")]
		public string TIvoTRouCode
		{
			get
			{
				return this._TIvoTRouCode;
			}
			set
			{
				if ((this._TIvoTRouCode != value))
				{
					this.SendPropertyChanging();
					this._TIvoTRouCode = value;
					this.SendPropertyChanged("TIvoTRouCode");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCustomNo", DbType="NVarChar(30)")]
		public string TIvoCustomNo
		{
			get
			{
				return this._TIvoCustomNo;
			}
			set
			{
				if ((this._TIvoCustomNo != value))
				{
					this.SendPropertyChanging();
					this._TIvoCustomNo = value;
					this.SendPropertyChanged("TIvoCustomNo");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCustomDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TIvoCustomDate
		{
			get
			{
				return this._TIvoCustomDate;
			}
			set
			{
				if ((this._TIvoCustomDate != value))
				{
					this.SendPropertyChanging();
					this._TIvoCustomDate = value;
					this.SendPropertyChanged("TIvoCustomDate");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoPMCostTotal", DbType="Money")]
		public System.Nullable<decimal> TIvoPMCostTotal
		{
			get
			{
				return this._TIvoPMCostTotal;
			}
			set
			{
				if ((this._TIvoPMCostTotal != value))
				{
					this.SendPropertyChanging();
					this._TIvoPMCostTotal = value;
					this.SendPropertyChanged("TIvoPMCostTotal");
				}
			}
		}

		/// <summary>
		/// An Int column, so it covers the full int range, unlike the SmallInt columns around it.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTOTNLn", DbType="Int")]
		public System.Nullable<int> TIvoTOTNLn
		{
			get
			{
				return this._TIvoTOTNLn;
			}
			set
			{
				if ((this._TIvoTOTNLn != value))
				{
					this.SendPropertyChanging();
					this._TIvoTOTNLn = value;
					this.SendPropertyChanged("TIvoTOTNLn");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoDeliveryCond", DbType="SmallInt")]
		public System.Nullable<short> TIvoDeliveryCond
		{
			get
			{
				return this._TIvoDeliveryCond;
			}
			set
			{
				if ((this._TIvoDeliveryCond != value))
				{
					this.SendPropertyChanging();
					this._TIvoDeliveryCond = value;
					this.SendPropertyChanged("TIvoDeliveryCond");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoLoadingDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TIvoLoadingDate
		{
			get
			{
				return this._TIvoLoadingDate;
			}
			set
			{
				if ((this._TIvoLoadingDate != value))
				{
					this.SendPropertyChanging();
					this._TIvoLoadingDate = value;
					this.SendPropertyChanged("TIvoLoadingDate");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoStartAgingDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TIvoStartAgingDate
		{
			get
			{
				return this._TIvoStartAgingDate;
			}
			set
			{
				if ((this._TIvoStartAgingDate != value))
				{
					this.SendPropertyChanging();
					this._TIvoStartAgingDate = value;
					this.SendPropertyChanged("TIvoStartAgingDate");
				}
			}
		}

		/// <summary>
		/// A nullable short with no conversion to bool. Code that treats it as a switch must choose
		/// which values count as on, and null is a third state distinct from 0.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoIgnoreArrears", DbType="SmallInt")]
		public System.Nullable<short> TIvoIgnoreArrears
		{
			get
			{
				return this._TIvoIgnoreArrears;
			}
			set
			{
				if ((this._TIvoIgnoreArrears != value))
				{
					this.SendPropertyChanging();
					this._TIvoIgnoreArrears = value;
					this.SendPropertyChanged("TIvoIgnoreArrears");
				}
			}
		}

		/// <summary>
		/// Allows up to 60 characters, twice the 30 of most code columns.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoBoxList", DbType="NVarChar(60)")]
		public string TIvoBoxList
		{
			get
			{
				return this._TIvoBoxList;
			}
			set
			{
				if ((this._TIvoBoxList != value))
				{
					this.SendPropertyChanging();
					this._TIvoBoxList = value;
					this.SendPropertyChanged("TIvoBoxList");
				}
			}
		}

		/// <summary>
		/// A second Float rate with its own setter. Assigning TIvoExchangeRate never updates this
		/// one.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoExchangeRate2", DbType="Float")]
		public System.Nullable<double> TIvoExchangeRate2
		{
			get
			{
				return this._TIvoExchangeRate2;
			}
			set
			{
				if ((this._TIvoExchangeRate2 != value))
				{
					this.SendPropertyChanging();
					this._TIvoExchangeRate2 = value;
					this.SendPropertyChanged("TIvoExchangeRate2");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoNote", DbType="NVarChar(255)")]
		public string TIvoNote
		{
			get
			{
				return this._TIvoNote;
			}
			set
			{
				if ((this._TIvoNote != value))
				{
					this.SendPropertyChanging();
					this._TIvoNote = value;
					this.SendPropertyChanged("TIvoNote");
				}
			}
		}

		/// <summary>
		/// A double, so repeated sums can leave rounding residue. For example, 0.1 added three
		/// times gives 0.30000000000000004, which differs from a stored 0.3 and triggers events on
		/// assignment.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTotalQuantity", DbType="Float")]
		public System.Nullable<double> TIvoTotalQuantity
		{
			get
			{
				return this._TIvoTotalQuantity;
			}
			set
			{
				if ((this._TIvoTotalQuantity != value))
				{
					this.SendPropertyChanging();
					this._TIvoTotalQuantity = value;
					this.SendPropertyChanged("TIvoTotalQuantity");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTPOSCode", DbType="NVarChar(30)")]
		public string TIvoTPOSCode
		{
			get
			{
				return this._TIvoTPOSCode;
			}
			set
			{
				if ((this._TIvoTPOSCode != value))
				{
					this.SendPropertyChanging();
					this._TIvoTPOSCode = value;
					this.SendPropertyChanged("TIvoTPOSCode");
				}
			}
		}

		/// <summary>
		/// Another bare nullable short status. It changes only when assigned directly and is not
		/// linked to TIvoBillStatus or TIvoInvoiceStatus.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoReceiptStatus", DbType="SmallInt")]
		public System.Nullable<short> TIvoReceiptStatus
		{
			get
			{
				return this._TIvoReceiptStatus;
			}
			set
			{
				if ((this._TIvoReceiptStatus != value))
				{
					this.SendPropertyChanging();
					this._TIvoReceiptStatus = value;
					this.SendPropertyChanged("TIvoReceiptStatus");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoManualArrear", DbType="SmallInt")]
		public System.Nullable<short> TIvoManualArrear
		{
			get
			{
				return this._TIvoManualArrear;
			}
			set
			{
				if ((this._TIvoManualArrear != value))
				{
					this.SendPropertyChanging();
					this._TIvoManualArrear = value;
					this.SendPropertyChanged("TIvoManualArrear");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCardStatus", DbType="SmallInt")]
		public System.Nullable<short> TIvoCardStatus
		{
			get
			{
				return this._TIvoCardStatus;
			}
			set
			{
				if ((this._TIvoCardStatus != value))
				{
					this.SendPropertyChanging();
					this._TIvoCardStatus = value;
					this.SendPropertyChanged("TIvoCardStatus");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoRefNo3", DbType="NVarChar(30)")]
		public string TIvoRefNo3
		{
			get
			{
				return this._TIvoRefNo3;
			}
			set
			{
				if ((this._TIvoRefNo3 != value))
				{
					this.SendPropertyChanging();
					this._TIvoRefNo3 = value;
					this.SendPropertyChanged("TIvoRefNo3");
				}
			}
		}

		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTARWCode", DbType="NVarChar(30)")]
		public string TIvoTARWCode
		{
			get
			{
				return this._TIvoTARWCode;
			}
			set
			{
				if ((this._TIvoTARWCode != value))
				{
					this.SendPropertyChanging();
					this._TIvoTARWCode = value;
					this.SendPropertyChanged("TIvoTARWCode");
				}
			}
		}

		/// <summary>
		/// A Float column like the carton, weight and quantity totals. It is not computed from the
		/// child rows here.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoTotalVolumeM", DbType="Float")]
		public System.Nullable<double> TIvoTotalVolumeM
		{
			get
			{
				return this._TIvoTotalVolumeM;
			}
			set
			{
				if ((this._TIvoTotalVolumeM != value))
				{
					this.SendPropertyChanging();
					this._TIvoTotalVolumeM = value;
					this.SendPropertyChanged("TIvoTotalVolumeM");
				}
			}
		}

		/// <summary>
		/// Allows 60 characters, twice the width of TIvoRefNo, TIvoRefNo2 and TIvoRefNo3.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoRefNo4", DbType="NVarChar(60)")]
		public string TIvoRefNo4
		{
			get
			{
				return this._TIvoRefNo4;
			}
			set
			{
				if ((this._TIvoRefNo4 != value))
				{
					this.SendPropertyChanging();
					this._TIvoRefNo4 = value;
					this.SendPropertyChanged("TIvoRefNo4");
				}
			}
		}

		/// <summary>
		/// Nothing in the class moves this date when payment amounts change, so it shows only what
		/// a caller last assigned.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoLastPayDate", DbType="DateTime")]
		public System.Nullable<System.DateTime> TIvoLastPayDate
		{
			get
			{
				return this._TIvoLastPayDate;
			}
			set
			{
				if ((this._TIvoLastPayDate != value))
				{
					this.SendPropertyChanging();
					this._TIvoLastPayDate = value;
					this.SendPropertyChanged("TIvoLastPayDate");
				}
			}
		}

		/// <summary>
		/// The last two status columns follow the same nullable short pattern. A new object holds
		/// null in both until they are set.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoInvoiceStatus", DbType="SmallInt")]
		public System.Nullable<short> TIvoInvoiceStatus
		{
			get
			{
				return this._TIvoInvoiceStatus;
			}
			set
			{
				if ((this._TIvoInvoiceStatus != value))
				{
					this.SendPropertyChanging();
					this._TIvoInvoiceStatus = value;
					this.SendPropertyChanged("TIvoInvoiceStatus");
				}
			}
		}

		/// <summary>
		/// Comparing null with a value through the lifted != operator counts as a change, so
		/// setting the first value on a new object always raises both events.
		/// </summary>
		[global::System.Data.Linq.Mapping.ColumnAttribute(Storage="_TIvoCNStatus", DbType="SmallInt")]
		public System.Nullable<short> TIvoCNStatus
		{
			get
			{
				return this._TIvoCNStatus;
			}
			set
			{
				if ((this._TIvoCNStatus != value))
				{
					this.SendPropertyChanging();
					this._TIvoCNStatus = value;
					this.SendPropertyChanged("TIvoCNStatus");
				}
			}
		}

		/// <summary>
		/// Links to VS4TARInvoiceMB rows whose TIoMTIvoNo equals this row's TIvoNo. For a row
		/// attached to a context with deferred loading on, LINQ to SQL fills the set from the
		/// database on first enumeration, not when this object is loaded.
		/// </summary>
		[global::System.Data.Linq.Mapping.AssociationAttribute(Name="VS4TARInvoice_VS4TARInvoiceMB", Storage="_VS4TARInvoiceMBs", ThisKey="TIvoNo", OtherKey="TIoMTIvoNo")]
		public EntitySet<Syrono.Cloud.dbContext.VS4TARInvoiceMB> VS4TARInvoiceMBs
		{
			// Returns the same set instance on every call. Enumerating it may run a query when
			// deferred loading applies.
			get
			{
				return this._VS4TARInvoiceMBs;
			}
			set
			{
				// Assign replaces the set's contents with the given sequence instead of replacing
				// the set object. The attach and detach callbacks still run for each child that
				// enters or leaves.
				this._VS4TARInvoiceMBs.Assign(value);
			}
		}

		/// <summary>
		/// Runs when a child is added to the set. It first signals that this row is changing, then
		/// sets the child's VS4TARInvoice reference to this row so both sides of the link agree.
		/// </summary>
		private void attach_VS4TARInvoiceMBs(Syrono.Cloud.dbContext.VS4TARInvoiceMB entity)
		{
			// Uses the shared empty-name args, so listeners see this row change without a column
			// name, and PropertyChanged is not raised afterward.
			this.SendPropertyChanging();
			// Without this assignment, a child added only through the set would not refer back to
			// this row.
			entity.VS4TARInvoice = this;
		}

		/// <summary>
		/// Runs when a child leaves the set, including children dropped by Assign. Like
		/// attach_VS4TARInvoiceMBs, it signals the change before touching the child.
		/// </summary>
		private void detach_VS4TARInvoiceMBs(Syrono.Cloud.dbContext.VS4TARInvoiceMB entity)
		{
			// Marks this row as changing before the child is unlinked, the same order
			// attach_VS4TARInvoiceMBs uses.
			this.SendPropertyChanging();
			// Clearing the child's reference to null means the child no longer refers to this row.
			entity.VS4TARInvoice = null;
		}
	}
}
#pragma warning restore 1591
