<%@ WebService Class="TimeServiceStub.ServerTime" %>
