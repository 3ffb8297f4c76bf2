#!/bin/bash
# Sobe o receptor de e-mail local para onde a conta de e-mail da semente envia (SMTP em
# 127.0.0.1:2525, sem autenticação). As mensagens ficam na caixa Maildir /var/lib/fatt-correio
# (uma por arquivo em new/). Idempotente.
set -e
PORTA=2525 CAIXA=/var/lib/fatt-correio
ouvindo() { (exec 3<>/dev/tcp/127.0.0.1/$PORTA) 2>/dev/null; }
if ! ouvindo; then
  setsid aiosmtpd -n -l 127.0.0.1:$PORTA -c aiosmtpd.handlers.Mailbox $CAIXA </dev/null >/var/log/fatt-correio.log 2>&1 &
  for _ in $(seq 30); do ouvindo && break; sleep 0.5; done
  ouvindo || { echo "O receptor de e-mail não respondeu (veja /var/log/fatt-correio.log)" >&2; exit 1; }
fi
