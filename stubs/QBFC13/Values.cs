// Stands in for the QBFC13 value holders (IQBStringType, IQBAmountType, IQBDateType, IQBIDType ...): each reads and writes one element of its object.
using System;

namespace QBFC13Lib
{
    public interface IQBStringType { void SetValue(string value); string GetValue(); void Unset(); }
    public interface IQBIDType { void SetValue(string value); string GetValue(); void Unset(); }
    public interface IQBAmountType { void SetValue(double value); double GetValue(); void Unset(); }
    public interface IQBPriceType { void SetValue(double value); double GetValue(); void Unset(); string GetAsString(); }
    public interface IQBPercentType { void SetValue(double value); double GetValue(); void Unset(); string GetAsString(); }
    public interface IQBQuanType { void SetValue(double value); double GetValue(); void Unset(); }
    public interface IQBFloatType { void SetValue(float value); float GetValue(); }
    public interface IQBIntType { void SetValue(int value); int GetValue(); string GetAsString(); }
    public interface IQBBoolType { void SetValue(bool value); bool GetValue(); }
    public interface IQBDateType { void SetValue(DateTime value); DateTime GetValue(); }
    public interface IQBDateTimeType { void SetValue(DateTime value, bool asDateOnly); DateTime GetValue(); }
    public interface IQBTimeIntervalType
    {
        void SetValue(short hour, short minute, short second, bool isNegative);
        void GetValue(ref short hour, ref short minute, ref short second, ref bool isNegative);
    }
    public interface IQBENActiveStatusType { void SetValue(ENActiveStatus value); ENActiveStatus GetValue(); }
    public interface IQBENBillableStatusType { void SetValue(ENBillableStatus value); ENBillableStatus GetValue(); }
    public interface IQBENPaidStatusType { void SetValue(ENPaidStatus value); ENPaidStatus GetValue(); }
    public interface IQBENPriceLevelTypeType { void SetValue(ENPriceLevelType value); ENPriceLevelType GetValue(); }
    public interface IQBENTxnDataExtTypeType { void SetValue(ENTxnDataExtType value); ENTxnDataExtType GetValue(); }
    public interface IQBENResponseTypeType { ENResponseType GetValue(); }
}
