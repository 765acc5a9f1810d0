<%@ WebService Language="VB" Class="Stubs.Services.Coupons.CouponStatusService" %>
