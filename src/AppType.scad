<?xml version="1.0"?>
<matchdata xmlns="http://tempuri.org/XMLSchema1.xsd">
  <AppType>
    <Type>New3366</Type>
  </AppType>
</matchdata>
